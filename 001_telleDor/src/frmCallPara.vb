' Builds a report-parameter entry dialog from database tables and passes the entered values back
' through the shared goSvr object. Load clears the goSvr counters and name lists, then InitData
' follows RptLevel rows for the current report, their queries in Para_Query_Master and each
' query's parameters in Para_Master, adding one labelled input row per parameter to the first tab
' page. Each parameter is registered in one of three groups (prefixes S, N and D) chosen by
' ParamType. brpt_Click fills a text box from frmSearch, and the Ok button copies every control's
' value into goSvr.ParaValS, ParaValN and ParaValD in the order the controls were added.
#Region "Imports"

Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports Microsoft.Win32

#End Region

Public Class frmCallPara

#Region "Variable"

    Public sTString As String
    ''' <summary>
    ''' Shared connection, opened through goCn for each load or search and closed afterwards.
    ''' </summary>
    Dim mCn As OleDbConnection
    Dim sStr As String
    ''' <summary>
    ''' Dataset reused across calls; each query fills a named table that is cleared before it is
    ''' refilled.
    ''' </summary>
    Dim ds As New DataSet
    Dim dr As DataRow
    Dim dr1 As DataRow
    Dim dr2 As DataRow
    Dim IsParam As Boolean = False
    Private pgCount As Integer

#End Region

#Region "Windows Controls"

    Private Sub PanelControl1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelControl1.Paint
    End Sub

#End Region

#Region "Key_Events"

    ''' <summary>
    ''' Escape closes the dialog without copying any entered values into goSvr.
    ''' </summary>
    Private Sub frmCallPara_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

#End Region

#Region "Form_Load"

    ''' <summary>
    ''' The resets must run before InitData, because InitData increments the counts and appends to
    ''' the name lists. Clearing ParamN and ParamV drops search state left by an earlier dialog.
    ''' </summary>
    Private Sub frmCallPara_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ParamN = ""
        ParamV = ""
        goSvr.NC_CountS = 0
        goSvr.NC_CountD = 0
        goSvr.NC_CountN = 0
        goSvr.NC_ParaD = ""
        goSvr.NC_ParaS = ""
        goSvr.NC_ParaN = ""
        Call InitData()
    End Sub

#End Region

#Region "InitData"

    ''' <summary>
    ''' Height holds the Top of the last row added. It starts at 0, so rows land at 30, 60, 90 and
    ''' so on.
    ''' </summary>
    Private Sub InitData()
        Dim Height As Integer
        Try
            Call goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, _
                 "Admin", "<password>", Nothing, Nothing)

            ' Single quotes in the report ID are doubled so the ID stays inside the SQL string
            ' literal.
            sStr = "SELECT * FROM RptLevel WHERE RptID ='" & Replace(Trim(UserProf.u_CurrentReportID), "'", "''") & "'"
            Call goCn.OpenRecordsetEditable(ds, sStr, mCn, "TempParaLevel")
            If ds.Tables("TempParaLevel").Rows.Count <> 0 Then

                For Each dr In ds.Tables("TempParaLevel").Rows
                    sStr = "SELECT * FROM Para_Query_Master WHERE QueryID=" & dr("QueryID")
                    ' Clearing the reused tables before each reload keeps the previous pass's rows
                    ' out of the next loop.
                    If ds.Tables.Contains("TempLevelQ") = True Then
                        ds.Tables("TempLevelQ").Clear()
                    End If
                    Call goCn.OpenRecordsetEditable(ds, sStr, mCn, "TempLevelQ")
                    If ds.Tables("TempLevelQ").Rows.Count <> 0 Then

                        For Each dr1 In ds.Tables("TempLevelQ").Rows

                            sStr = "SELECT * FROM Para_Master WHERE ParameterID=" & dr1("ParameterID")

                            If ds.Tables.Contains("TempParam") = True Then
                                ds.Tables("TempParam").Clear()
                            End If

                            Call goCn.OpenRecordsetEditable(ds, sStr, mCn, "TempParam")
                            If ds.Tables("TempParam").Rows.Count <> 0 Then

                                ' One set of controls is created per ParameterID lookup and shared
                                ' by every row that lookup returns.
                                Dim TempLabel As New System.Windows.Forms.Label
                                Dim TempTextBox As New System.Windows.Forms.TextBox
                                Dim TempButton As New System.Windows.Forms.Button
                                Dim TempDateTimePicker As New System.Windows.Forms.DateTimePicker

                                ' Entering or double-clicking the text box, or clicking Search,
                                ' runs brpt_Click, which reads the ParameterID from the sender's
                                ' Tag.
                                AddHandler TempTextBox.Enter, AddressOf brpt_Click
                                AddHandler TempTextBox.DoubleClick, AddressOf brpt_Click
                                AddHandler TempButton.Click, AddressOf brpt_Click

                                For Each dr2 In ds.Tables("TempParam").Rows

                                    ' ParamType chooses the group: 1 uses the N arrays, 0 the S
                                    ' arrays and 2 the D arrays with a date picker. Any other type
                                    ' still gets a label, text box and button, but is not
                                    ' registered in any group.
                                    Select Case dr2("ParamType")
                                        Case 1
                                            ' The count is raised before ReDim, so the arrays are
                                            ' 1-based and index 0 is never written. For example,
                                            ' the second type-1 parameter gives NC_CountN 2, upper
                                            ' bound 2 and ParaN(2).
                                            goSvr.NC_CountN = goSvr.NC_CountN + 1
                                            ReDim Preserve goSvr.ParaN(goSvr.NC_CountN)
                                            ReDim Preserve goSvr.ParaValN(goSvr.NC_CountN)

                                            Dim Size As Integer
                                            Size = goSvr.NC_CountN

                                            ' Every name is added with a leading comma, such as
                                            ' ",A,B". The first comma is stripped after the loops.
                                            goSvr.NC_ParaN = goSvr.NC_ParaN & "," & Trim(dr2("ParamName"))
                                            goSvr.ParaN(Size) = Trim(dr2("ParamName"))

                                            ' The first letter of the name routes the value in
                                            ' btnOk_Click and matches ParamN in brpt_Click.
                                            TempTextBox.Name = "N" & Trim((dr2("ParamName")))

                                            ' A stored value fills and disables the box and hides
                                            ' its Search button, since 0 converts to False.
                                            If Not Trim(dr2("ParamVal")) = "" Then
                                                TempTextBox.Text = Trim(dr2("ParamVal"))
                                                TempTextBox.Enabled = False
                                                TempButton.Visible = 0
                                            End If

                                        Case 0
                                            goSvr.NC_CountS = goSvr.NC_CountS + 1
                                            ReDim Preserve goSvr.ParaS(goSvr.NC_CountS)
                                            ReDim Preserve goSvr.ParaValS(goSvr.NC_CountS)

                                            Dim Size As Integer
                                            Size = goSvr.NC_CountS

                                            goSvr.NC_ParaS = goSvr.NC_ParaS & "," & Trim(dr2("ParamName"))
                                            goSvr.ParaS(Size) = Trim(dr2("ParamName"))

                                            TempTextBox.Name = "S" & Trim((dr2("ParamName")))

                                            If Not Trim(dr2("ParamVal")) = "" Then
                                                TempTextBox.Text = Trim(dr2("ParamVal"))
                                                TempTextBox.Enabled = False
                                                TempButton.Visible = 0
                                            End If

                                        Case 2

                                            goSvr.NC_CountD = goSvr.NC_CountD + 1
                                            ReDim Preserve goSvr.ParaD(goSvr.NC_CountD)
                                            ReDim Preserve goSvr.ParaValD(goSvr.NC_CountD)

                                            Dim Size As Integer
                                            Size = goSvr.NC_CountD

                                            goSvr.NC_ParaD = goSvr.NC_ParaD & "," & Trim(dr2("ParamName"))
                                            goSvr.ParaD(Size) = Trim(dr2("ParamName"))

                                            ' Only the date picker is placed for this type, so the
                                            ' text box and button created above stay off the form.
                                            TempDateTimePicker.Name = "D" & Trim((dr2("ParamName")))

                                            If Not Trim(dr2("ParamVal")) = "" Then
                                                ' CDate parses the stored text using the current
                                                ' culture and throws if it cannot, which ends
                                                ' InitData in the Catch block.
                                                TempDateTimePicker.Value = CDate(Trim(dr2("ParamVal")))
                                                TempDateTimePicker.Enabled = False
                                                TempButton.Visible = 0
                                            End If

                                    End Select

                                    TempLabel.Text = Trim(dr2("ParaCaption"))

                                    TempButton.Text = "Search"
                                    ' Each row sits 30 pixels below the previous one. Copying the
                                    ' label's Top back into Height carries that offset to the next
                                    ' row.
                                    TempLabel.Top = Height + 30
                                    TempTextBox.Top = Height + 30
                                    TempButton.Top = Height + 30
                                    TempDateTimePicker.Top = Height + 30
                                    TempLabel.Left = 10
                                    TempTextBox.Left = 140
                                    TempDateTimePicker.Left = 140
                                    TempButton.Left = 250
                                    Height = TempLabel.Top
                                    ' The ParameterID in Tag lets brpt_Click look up the parameter
                                    ' and find the text box that belongs to it.
                                    TempTextBox.Tag = dr2("ParameterID")
                                    TempButton.Tag = dr2("ParameterID")
                                    Me.iTab.TabPages(0).Controls.Add(TempLabel)
                                    If dr2("ParamType") = 2 Then
                                        Me.iTab.TabPages(0).Controls.Add(TempDateTimePicker)
                                    Else
                                        Me.iTab.TabPages(0).Controls.Add(TempTextBox)
                                        Me.iTab.TabPages(0).Controls.Add(TempButton)
                                    End If

                                Next
                            End If

                        Next
                    End If
                Next
            End If
            ' Mid from position 2 removes the leading comma, turning ",A,B" into "A,B". An empty
            ' list stays empty.
            goSvr.NC_ParaN = Mid(goSvr.NC_ParaN, 2)
            goSvr.NC_ParaS = Mid(goSvr.NC_ParaS, 2)
            goSvr.NC_ParaD = Mid(goSvr.NC_ParaD, 2)

        Catch ex As Exception
            ' Any failure while building shows the message and leaves only the controls added so
            ' far.
            MessageBox.Show(ex.Message, "TELLEDOR")
            Call CloseConnection(mCn)
        Finally
            Call CloseConnection(mCn)
        End Try

    End Sub
#End Region

#Region "buttons"
    ''' <summary>
    ''' Controls are visited in the order they were added, so the counters i, j and k, each starting
    ''' at 1, line up with the 1-based name arrays filled in InitData. Any text box whose name does
    ''' not start with "S" goes to the N group.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim ctrlObj As Control, i As Integer, j As Integer, k As Integer
        For Each ctrlObj In iTab.TabPages(0).Controls
            If TypeOf ctrlObj Is TextBox Then
                If Microsoft.VisualBasic.Left(ctrlObj.Name, 1) = "S" Then
                    i = i + 1
                    goSvr.ParaValS(i) = ctrlObj.Text
                Else
                    j = j + 1
                    goSvr.ParaValN(j) = ctrlObj.Text
                End If
            ElseIf TypeOf ctrlObj Is DateTimePicker Then
                k = k + 1
                ' The picker's displayed Text is stored, not its Value, so the saved string
                ' follows the picker's format.
                goSvr.ParaValD(k) = ctrlObj.Text
            End If
        Next

        ' OK tells the caller that the ParaVal arrays now hold this dialog's entries.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
#End Region

#Region "Search"
    ''' <summary>
    ''' The sender is accessed late-bound through tag and name, so both the text box and its Search
    ''' button can trigger this handler.
    ''' </summary>
    Private Sub brpt_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim nTag As Integer
            nTag = sender.tag
            Call goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, _
                "Admin", "<password>", Nothing, Nothing)
            sStr = "SELECT * FROM Para_Master WHERE ParameterID = " & nTag
            If ds.Tables.Contains("TempParamQ") Then
                ds.Tables("TempParamQ").Clear()
            End If

            Call goCn.OpenRecordsetEditable(ds, sStr, mCn, "TempParamQ")
            ' The connection is closed before the modal search window opens, not held while it is
            ' shown.
            CloseConnection(mCn)

            ' A new search on the text box that made the last selection clears that recorded name
            ' and value first.
            If "S" & ParamN = sender.name Then
                ParamN = ""
                ParamV = ""
            End If

            ' A parameter whose row has QueryID 0 has nothing to search, so no dialog opens. A
            ' ParameterID with no row makes Rows(0) throw, and the Catch block handles it.
            If ds.Tables("TempParamQ").Rows(0).Item("QueryID") <> 0 Then

                Dim frmSearch As New frmSearch
                frmSearch.sTag = nTag
                frmSearch.ShowDialog()

                If frmSearch.DialogResult = DialogResult.OK Then
                    Dim ctrlObj As Control, i As Integer
                    For Each ctrlObj In iTab.TabPages(0).Controls
                        If TypeOf ctrlObj Is TextBox Then
                            ' The text box whose Tag matches the sender's receives the chosen
                            ' value. ParamN keeps the sender's name without its one-letter prefix,
                            ' and ParamV keeps the value.
                            If ctrlObj.Tag = sender.tag Then
                                ParamN = Mid(sender.name, 2)
                                ctrlObj.Text = frmSearch.txtValue.Text
                                ParamV = ctrlObj.Text
                            End If
                            i = i + 1
                        End If
                    Next
                End If
            End If


        Catch ex As Exception
            ' Errors are shown and the connection is closed, and the form stays open.
            MessageBox.Show(ex.Message, "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call CloseConnection(mCn)
        End Try
    End Sub
#End Region

End Class
