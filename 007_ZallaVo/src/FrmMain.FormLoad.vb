' Loads a report form: it builds the grid, then either exports the report in the format named by
' goSvr.FormatTyp and closes, or fills the comment, summary and combo panels, applies per-user
' rights and sets button states. Level handling runs through shared flags: btnShowLevel sets
' LevelView and levelSelectflag, and cboLevel and the style-condition button read levelSelectflag
' to decide which grid view to work on. The column pick-lists are rebuilt by matching each grid
' column to rows of tboRptCol, loaded for the report id and level id. A column is matched first by
' field name, then by caption, and classed by ColumnType "N" or "D". Queries go through
' goCn.OpenRecordsetEditable into dsRpt or a scratch DataSet, using the shared sStr field for the
' SQL text.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraBars
Imports DevExpress.Utils

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
#End Region

    ''' <summary>
    ''' CreatingGrid runs before every early exit, so the grid exists even when the single-user flag
    ''' is set, isRelationSet is False, or tborptlevel has no rows.
    ''' </summary>
    Private Sub FrmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Check stays 0 unless the export branch runs; Me.Close does not end this method, so Check
        ' is what skips the normal setup afterwards.
        Dim Check As Integer
        CreatingGrid()
        If singleUser Then
            Exit Sub
        End If
        If isRelationSet = False Then
            Exit Sub
        End If
        If dsRpt.Tables(tborptlevel).Rows.Count = 0 Then
            Exit Sub
        End If

        Dim userInqStr As Boolean
        userInqStr = Not IsNothing(goSvr.UserName)

        SearchRow = 0
        ShowSearch = True

        'if the dataset is not empty, lets look for some default settings

        ShowColumnSelector(True)
        AddFormulaColumn()
        ' Both values must be non-empty to export; And evaluates both sides.
        If goSvr.FormatTyp <> "" And goSvr.ExName <> "" Then
            ' The form is hidden and the export menu handlers are called with Nothing for sender
            ' and e, so those handlers must not use their arguments.
            Me.Visible = False
            ' "1" gives HTML, "2" XSL, "3" text and "4" XML; any other non-empty value exports
            ' nothing but still closes the form.
            If goSvr.FormatTyp = "1" Then
                Mnuhtml_ItemClick(Nothing, Nothing)
            ElseIf goSvr.FormatTyp = "2" Then
                mnuxsl_ItemClick(Nothing, Nothing)
            ElseIf goSvr.FormatTyp = "3" Then

                mnutext_ItemClick(Nothing, Nothing)
            ElseIf goSvr.FormatTyp = "4" Then
                mnuxml_ItemClick(Nothing, Nothing)
            End If
            Me.Close()
            Check = 1
        End If
        If Check = 0 Then
            ' Row 0 of tboRptMain is taken as the current report, and its RptId is trimmed before
            ' use.
            ShowComments(CStr(dsRpt.Tables(tboRptMain).Rows(0)("RptId")).Trim())
            ShowSummary(CStr(dsRpt.Tables(tboRptMain).Rows(0)("RptId")).Trim())
            FillCombos()
            ' Rights are checked only for a non-public report viewed by a user whose name is not
            ' "Admin"; EnableDisable still runs even if SetRights closed the form.
            If dsRpt.Tables(tboRptMain).Rows(0)("IsPublic") = False And goSvr.UserName <> "Admin" Then
                SetRights()

            End If
            EnableDisable()
        End If
    End Sub

    ''' <summary>
    ''' Sets singleUser, which FrmMain_Load checks to return early after building the grid.
    ''' </summary>
    Private Sub ChkSingleUser()
        Try
            sStr = "Select * From UserMaster"
            goCn.OpenRecordsetEditable(dsRpt, sStr, mCn, "SingleUserChk")
            ' More than 2 rows in UserMaster counts as too many users; any exception in the query
            ' is treated the same way.
            If dsRpt.Tables("SingleUserChk").Rows.Count > 2 Then
                MsgBox("This is a single user liscence n users are more")
                Me.Close()
                singleUser = True
            Else
                singleUser = False
            End If
        Catch ex As Exception
            MsgBox("This is a single user liscence n users are more")
            Me.Close()
            singleUser = True
        End Try
    End Sub

    ''' <summary>
    ''' Enables each button only when its input has content: non-blank formula text, at least one
    ''' date field, at least one numeric style column.
    ''' </summary>
    Private Sub EnableDisable()
        If Trim(txtbtnFormula.Text).Length > 0 Then
            btnFormula.Enabled = True
        Else
            btnFormula.Enabled = False
        End If

        If cboDateField.Properties.Items.Count = 0 Then
            btnIntervalGrouping.Enabled = False
        Else
            btnIntervalGrouping.Enabled = True
        End If

        If cboStyleCondition.Properties.Items.Count = 0 Then
            btnStyleConditions.Enabled = False
        Else
            btnStyleConditions.Enabled = True
        End If

        ' AppInstance is compared as the string "true"; the cube toggle is hidden but never
        ' re-shown here.
        If AppInstance = "true" Then
            btnToggleToCube.Visibility = BarItemVisibility.Never
        End If

    End Sub

    Private Sub SetRights()
        ' Looks up the current user's row; the next query reads UserId from row 0, so the user
        ' must exist in UserMaster.
        sStr = "Select * From  UserMaster  Where userName = '" & Replace(goSvr.UserName, "'", "''") & "'"
        goCn.OpenRecordsetEditable(dsRpt, sStr, mCn, "UserMaster")

        sStr = "Select * From  " & tboUserRights & " Where Rptid = '" & Replace(goSvr.RptId, "'", "''") & "' and UserId = " & dsRpt.Tables("UserMaster").Rows(0)("UserId")
        goCn.OpenRecordsetEditable(dsRpt, sStr, mCn, tboUserRights)
        ' No rights row for this report and user means no access: the form is closed and the menu
        ' checks are skipped.
        If dsRpt.Tables(tboUserRights).Rows.Count = 0 Then
            MsgBox("You dont have rights for this reports")
            Me.Close()
            Exit Sub
        End If
        ' Filters the loaded rights again by RptId and uses the first match.
        Dim Rightrows As DataRow = dsRpt.Tables(tboUserRights).Select("RptId = '" & Replace(goSvr.RptId, "'", "''") & "'")(0)
        ' InStr returns 1 only when the trimmed rights start with "ERP". "ERPX" keeps the report
        ' and export menus, while "XERP" (position 2) or a value without "ERP" (0) hides them.
        If InStr(Trim(Rightrows("Rights")), "ERP") <> 1 Then
            mnureport.Visibility = BarItemVisibility.Never
            mnuexport.Visibility = BarItemVisibility.Never
        End If
    End Sub

    Private Sub btnShowLevel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowLevel.Click
        If tboLevelNames.EditValue Is Nothing Then
            MsgBox("Select Level Name")
            Exit Sub

        End If
        ' "All" restores the full grid and re-enables the level combos; any other level builds a
        ' separate grid for that level only.
        If tboLevelNames.EditValue = "All" Then
            LevelView = False
            cboLevel.Enabled = True
            cboLevelIntervalGrouping.Enabled = True
            RefreshGrid()
            levelSelectflag = False
        Else

            LevelView = True
            CreateSaperateGrid(CType(tboLevelNames.EditValue, String))

            ' While levelSelectflag is True, cboLevel_SelectedIndexChanged refuses other levels
            ' and btnStyleConditions uses the main view.
            levelSelectflag = True
            ' Keeps the three level combos in step with the level now shown.
            cboLevel.SelectedItem = tboLevelNames.EditValue
            cboLevelIntervalGrouping.SelectedItem = tboLevelNames.EditValue
            cboLevelFormulaColumn.SelectedItem = tboLevelNames.EditValue
        End If
        ' Stores the displayed name in both branches, "All" included.
        GridDisplayTbName = CType(tboLevelNames.EditValue, String)
        Exit Sub
    End Sub
    ''' <summary>
    ''' Adds the main view's columns to the style-condition list ("N") and the date-field list
    ''' ("D"), but only when the main view's Name equals the RptLevelId of the selected level.
    ''' </summary>
    Private Sub levelchange()
        Dim adds2 As System.Data.DataSet = New System.Data.DataSet
        Dim iRow As Integer
        Dim j As DevExpress.XtraGrid.Views.Grid.GridView
        j = CType(MyGrid.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
        Dim colname As String
        colname = Trim(j.Name)
        Dim rotlevel() As DataRow
        ' rotlevel(0) is read below, so the selected level head must exist in tborptlevel.
        rotlevel = dsRpt.Tables(tborptlevel).Select("LevelHead='" & Trim(tboLevelNames.EditValue) & "'")
        If colname = Trim(rotlevel(0)("RptLevelId")) Then
            If IsNothing(j) = True Then Exit Sub
            sStr = "Select * from " & tboRptCol & " where Rptid ='" & Replace(goSvr.RptId, "'", "''") & "' and rptlevelid='" & rotlevel(0)("RptLevelId") & "'"
            goCn.OpenRecordsetEditable(adds2, sStr, mCn, tboRptCol)
            Dim gridColumn As GridColumn
            Dim curRows As DataRow()
            For Each gridColumn In j.Columns
                ' Matches on field name first; if nothing matches, the column caption is tried
                ' against colName.
                curRows = adds2.Tables(tboRptCol).Select("smyfieldNm='" & gridColumn.FieldName & "'")
                If curRows.Length = 0 Then
                    curRows = adds2.Tables(tboRptCol).Select("colName='" & gridColumn.Caption & "'")
                End If
                If curRows.Length <> 0 Then
                    If curRows(0)("ColumnType") = "N" Then
                        ' The Contains checks stop repeated calls from adding duplicates.
                        If cboStyleCondition.Properties.Items.Contains(gridColumn.FieldName) = False Then
                            cboStyleCondition.Properties.Items.Add(gridColumn.FieldName)
                        End If
                    ElseIf curRows(0)("ColumnType") = "D" Then
                        If cboDateField.Properties.Items.Contains(gridColumn.FieldName) = False Then
                            cboDateField.Properties.Items.Add(gridColumn.FieldName)
                        End If
                    End If
                End If
            Next

        End If
    End Sub

    Private Sub btnStyleFormats_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' Applies the checkbox state to the auto-filter row; unchecking it also clears any column
    ''' filters already set.
    ''' </summary>
    Private Sub btnRowFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRowFilter.Click

        ' The comparisons run left to right, so this reads (Name = "CardView") = False, meaning
        ' the main view is not a card view.
        If MyGrid.MainView.GetType.Name = "CardView" = False Then
            CType(MyGrid.MainView, GridView).OptionsView.ShowAutoFilterRow = chkRowFilter.Checked

            If chkRowFilter.Checked = False Then
                CType(MyGrid.MainView, GridView).ClearColumnsFilter()
            End If
            ' The button disables itself once the setting has been applied.
            btnRowFilter.Enabled = False
        Else
            If MyGrid.MainView.GetType.Name = "CardView" = True Then
                MsgBox("This Feature is not applicable for CardView")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resolves the column chosen in cboStyleCondition to a GridColumn on the view for the chosen
    ''' level, then opens the conditions editor for it.
    ''' </summary>
    Private Sub btnStyleConditions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStyleConditions.Click
        If cboLevel.EditValue Is Nothing Then
            MsgBox("Select Level First")
            Exit Sub

        End If
        Dim gridColumn As GridColumn
        ' Index 0 is the top level, so the column is taken from the main view directly.
        If cboLevel.SelectedIndex = 0 Then

            gridColumn = CType(MyGrid.MainView, GridView).Columns.Item(cboStyleCondition.EditValue)
            If gridColumn Is Nothing Then
                MsgBox("invalid Column Name")
                Exit Sub
            End If
        Else
            Dim i As Integer
            For i = 0 To MyGrid.Views.Count - 1
                If MyGrid.Views(i).GetType.Name = "CardView" = False Then
                    Dim j As GridView
                    j = CType(MyGrid.Views(i), GridView)
                    Dim colname As String
                    colname = Trim(j.LevelName)
                    Dim rotlevel As DataRow
                    rotlevel = dsRpt.Tables(tborptlevel).Select("LevelHead='" & Trim(cboLevel.EditValue) & "'")(0)
                    ' In single-level mode the main view holds the selected level, so the search
                    ' stops at the first grid view.
                    If levelSelectflag = True Then
                        j = CType(MyGrid.MainView, GridView)
                        gridColumn = j.Columns.Item(cboStyleCondition.EditValue)
                        If gridColumn Is Nothing Then
                            MsgBox("invalid Column Name")
                            Exit Sub
                        End If


                        Exit For
                    End If
                    ' Otherwise a view is matched when its LevelName equals the chosen level head.
                    If colname = Trim(cboLevel.EditValue) Then
                        gridColumn = CType(j, GridView).Columns.Item(cboStyleCondition.EditValue)

                        If gridColumn Is Nothing Then
                            MsgBox("invalid Column Name")
                            Exit Sub
                        End If
                        Exit For
                    End If
                Else
                    ' A card view on the chosen level ends the search with a message.
                    If MyGrid.Views(i).LevelName = Trim(cboLevel.EditValue) Then
                        MsgBox("Style conditions are not applicable to CardView")
                        Exit Sub
                    End If
                End If
            Next
        End If

        ' gridColumn stays Nothing when no view in MyGrid.Views matched the level, for example a
        ' detail level whose view has not been created by expanding it.
        If gridColumn Is Nothing Then
            MsgBox("This Level Is Not Exapanded. First expand it then apply style conditions")
            Exit Sub
        End If

        ' The editor receives the column and the owning form and is shown modally.
        Dim ce As New ConditionsEditor(gridColumn, Me.FindForm)
        Me.FindForm.Refresh()
        ce.ShowDialog()
    End Sub

    Private Sub cboLevel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLevel.SelectedIndexChanged

        ' The list is cleared first, so it holds only the numeric columns of the newly chosen
        ' level.
        cboStyleCondition.Properties.Items.Clear()

        Dim adds2 As System.Data.DataSet = New System.Data.DataSet
        Dim iRow As Integer
        If cboLevel.EditValue Is Nothing Then
            Exit Sub
        End If
        ' While a single level is shown, choosing another level reverts cboLevel to the shown
        ' level. That assignment can raise this event again, and it then passes this check because
        ' the values are equal.
        If levelSelectflag = True And cboLevel.EditValue <> tboLevelNames.EditValue Then
            MsgBox("First select All Levels")
            cboLevel.EditValue = tboLevelNames.EditValue
            Exit Sub
        End If
        ' The top level is read from the main view, which must be a GridView and must be named
        ' with the level's RptLevelId.
        If cboLevel.SelectedIndex = 0 Then
            Dim j As DevExpress.XtraGrid.Views.Grid.GridView
            j = TryCast(MyGrid.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
            If j Is Nothing Then
                MsgBox("This feature is not applicable for Card View")
                Exit Sub
            End If
            Dim colname As String
            colname = Trim(j.Name)
            Dim rotlevel() As DataRow
            rotlevel = dsRpt.Tables(tborptlevel).Select("LevelHead='" & Replace(Trim(cboLevel.EditValue), "'", "''") & "'")
            If colname = Trim(rotlevel(0)("RptLevelId")) Then
                If IsNothing(j) = True Then Exit Sub
                sStr = "Select * from " & tboRptCol & " where Rptid ='" & Replace(goSvr.RptId, "'", "''") & "' and rptlevelid='" & rotlevel(0)("RptLevelId") & "'"
                goCn.OpenRecordsetEditable(adds2, sStr, mCn, tboRptCol)
                Dim gridColumn As GridColumn
                Dim curRows As DataRow()
                For Each gridColumn In j.Columns
                    curRows = adds2.Tables(tboRptCol).Select("smyfieldNm='" & Replace(gridColumn.FieldName, "'", "''") & "'")
                    If curRows.Length = 0 Then
                        curRows = adds2.Tables(tboRptCol).Select("colName='" & Replace(gridColumn.Caption, "'", "''") & "'")
                    End If
                    If curRows.Length <> 0 Then
                        ' Only numeric ("N") columns are collected here; date columns are not
                        ' added to cboDateField in this handler.
                        If curRows(0)("ColumnType") = "N" Then
                            If cboStyleCondition.Properties.Items.Contains(gridColumn.FieldName) = False Then
                                cboStyleCondition.Properties.Items.Add(gridColumn.FieldName)
                            End If
                        End If
                    End If
                Next
                cboStyleCondition.SelectedIndex = 0
                cboDateField.SelectedIndex = 0
                If cboStyleCondition.Properties.Items.Count = 0 Then
                    btnStyleConditions.Enabled = False
                Else
                    btnStyleConditions.Enabled = True
                End If
                ' Returning here skips the scan of the detail views below.
                Exit Sub
            End If

        End If

        ' Views before index 3 are skipped; each later grid view whose Name equals the level's
        ' RptLevelId gets its numeric columns added.
        For iRow = 3 To MyGrid.ViewCollection.Count - 1
            Dim rotlevel() As DataRow
            rotlevel = dsRpt.Tables(tborptlevel).Select("LevelHead='" & Trim(cboLevel.EditValue) & "'")
            If MyGrid.ViewCollection(iRow).GetType.Name = "CardView" = False Then
                Dim j As DevExpress.XtraGrid.Views.Grid.GridView
                j = CType(MyGrid.ViewCollection(iRow), DevExpress.XtraGrid.Views.Grid.GridView)
                Dim colname As String
                colname = Trim(j.Name)
                If colname = Trim(rotlevel(0)("RptLevelId")) Then
                    If IsNothing(j) = True Then Exit Sub
                    sStr = "Select * from " & tboRptCol & " where Rptid ='" & Replace(goSvr.RptId, "'", "''") & "' and rptlevelid='" & rotlevel(0)("RptLevelId") & "'"
                    goCn.OpenRecordsetEditable(adds2, sStr, mCn, tboRptCol)
                    Dim gridColumn As GridColumn
                    Dim curRows As DataRow()
                    For Each gridColumn In j.Columns
                        curRows = adds2.Tables(tboRptCol).Select("smyfieldNm='" & gridColumn.FieldName & "'")
                        If curRows.Length = 0 Then
                            curRows = adds2.Tables(tboRptCol).Select("colName='" & gridColumn.Caption & "'")
                        End If
                        If curRows.Length <> 0 Then
                            If curRows(0)("ColumnType") = "N" Then
                                If cboStyleCondition.Properties.Items.Contains(gridColumn.FieldName) = False Then
                                    cboStyleCondition.Properties.Items.Add(gridColumn.FieldName)
                                End If
                            End If
                        End If
                    Next
                    cboStyleCondition.SelectedIndex = 0
                    cboDateField.SelectedIndex = 0
                    If cboStyleCondition.Properties.Items.Count = 0 Then
                        btnStyleConditions.Enabled = False
                    Else
                        btnStyleConditions.Enabled = True
                    End If
                End If
            Else
                ' A card view on the chosen level only raises a warning, and the loop moves on to
                ' the next view.
                If MyGrid.ViewCollection(iRow).Name = Trim(rotlevel(0)("RptLevelId")) Then
                    MsgBox("This feature is not applicable for Card View")
                End If
            End If
        Next

        ' Resets both combos to their first entry after the scan.
        cboStyleCondition.SelectedIndex = 0
        cboDateField.SelectedIndex = 0
    End Sub

End Class
