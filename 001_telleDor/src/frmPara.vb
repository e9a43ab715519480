' Edits one row of the Para_Master table. On load, InitData fills dsD with either an empty
' Para_Master schema (add mode) or the row matching dID and ParaID (edit mode), plus the
' DomainMaster list for the domain combo. Changing the domain reloads the query_info_master rows
' for that domain into the query combo. Saving copies the controls into a new or existing row and
' sends the DataSet back through DSUpdate. The form closes on success and local changes are rolled
' back on failure. Callers must set addMode, dID and, for editing, ParaID before the form loads,
' because InitData reads them during Load.
Imports System.Data.OleDb
Imports System.Text.RegularExpressions
Public Class frmPara
	''' <summary>
	''' InitData and SaveDetails share this connection; the domain handler opens its own local one.
	''' </summary>
	Private mCn As OleDbConnection
	Private sStr As String
	Public dID As Integer
	Public addMode As Boolean = True
	''' <summary>
	''' Holds the Para_Master, DomainMaster and query_info_master tables, so every read and the save
	''' go through this one DataSet.
	''' </summary>
	Private dsD As New DataSet
	Private dr As DataRow
	Public ParaID As Integer

	Private Sub frmPara_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		If e.KeyCode = Keys.Escape Then
			Me.Close()
		End If

	End Sub
	Private Sub frmPara_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		'load the Domain 
		InitData()
		If addMode = True Then
			' In add mode Save stays disabled until txtParameterName_KeyUp sees a non-blank name.
			btnSave.Enabled = False
		End If
		' The domain is locked, so the parameter always stays in the domain given by dID or by the
		' loaded row.
		Me.cboParameterDomain.Enabled = False
	End Sub
	Private Sub btnCancel_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnCancel.ItemClick
		Me.Close()
	End Sub
	Private Sub InitData()
		Try
			goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "YOUR_DB_PASSWORD", Nothing, Nothing)
			If addMode Then
				' The condition 1=2 returns no rows but still brings the column schema, which
				' SaveDetails needs for NewRow.
				sStr = "SELECT * FROM Para_Master WHERE 1=2"
			Else
				sStr = "SELECT * FROM Para_Master WHERE DomainID = " & dID & " AND ParameterID = " & ParaID
			End If
			goCn.OpenRecordsetEditable(dsD, sStr, mCn, "Para_Master")
			sStr = "SELECT * FROM DomainMaster"
			goCn.OpenRecordsetEditable(dsD, sStr, mCn, "DomainMaster")
			CloseConnection(mCn)
			Me.cboParameterDomain.ValueMember = "DomainID"
			Me.cboParameterDomain.DisplayMember = "DomainName"
			Me.cboParameterDomain.DataSource = dsD.Tables("DomainMaster")
			If Not addMode Then
				' Edit mode expects the query to find a row; if it finds none, Rows(0) throws and
				' the catch below shows the message.
				Me.txtParameterName.Text = Trim(dsD.Tables("Para_Master").Rows(0)("ParamName"))
				Me.txtParaCaption.Text = Trim(dsD.Tables("Para_Master").Rows(0)("ParaCaption"))
				Me.txtParameterDescription.Text = Trim(dsD.Tables("Para_Master").Rows(0)("ParamDesc"))
				' ParamType is stored as the index of cboParameterType. The value validator reads
				' the same index: 1 is numeric, 2 is date/time, 3 is logical.
				Me.cboParameterType.SelectedIndex = dsD.Tables("Para_Master").Rows(0)("ParamType")
				Me.cboParameterDomain.SelectedValue = dsD.Tables("Para_Master").Rows(0)("DomainID")
				' The query combo is enabled only for rows flagged IsQuery.
				If dsD.Tables("Para_Master").Rows(0)("IsQuery") = False Then
					Me.cboParameterQuery1.Enabled = False
				Else
					Me.cboParameterQuery1.SelectedValue = dsD.Tables("Para_Master").Rows(0)("QueryID")
					Me.cboParameterQuery1.Enabled = True
				End If

				Me.txtParameterValue.Text = Trim(dsD.Tables("Para_Master").Rows(0)("ParamVal"))
				Me.IsQuery.Checked = dsD.Tables("Para_Master").Rows(0)("IsQuery")
			Else
				Me.cboParameterDomain.SelectedValue = dID
			End If
		Catch ex As Exception
			MessageBox.Show(ex.Message, "frmPara_InitData")
		End Try
	End Sub

	Private Sub cboParameterDomain_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboParameterDomain.SelectedIndexChanged, cboParameterDomain.SelectedIndexChanged
		'load Query based on Domain
		Try
			Dim mCn As New OleDbConnection
			goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "YOUR_DB_PASSWORD", Nothing, Nothing)
			' Clearing first keeps rows from a previously selected domain from staying in the
			' refilled table.
			If dsD.Tables.Contains("query_info_master") Then
				dsD.Tables("query_info_master").Clear()
			End If
			sStr = "SELECT * FROM query_info_master WHERE DomainID=" & Me.cboParameterDomain.SelectedValue
			goCn.OpenRecordsetEditable(dsD, sStr, mCn, "query_info_master")
			Me.cboParameterQuery1.DataSource = dsD.Tables("query_info_master")
			Me.cboParameterQuery1.DisplayMember = "qi_name"
			Me.cboParameterQuery1.ValueMember = "qi_id"
			mCn.Close()

		Catch ex1 As InvalidCastException

		Catch ex As Exception
			MessageBox.Show(ex.Message, "frmPara_cboParameterDomain_SelectedIndexChanged")
		End Try

	End Sub

	Private Sub SaveDetails()
		' insert data in Parameter master table
		Dim rows As Int16
		Dim dr As DataRow
		Try
			goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "YOUR_DB_PASSWORD", Nothing, Nothing)
			If addMode Then
				' The new row takes its columns from the empty schema that InitData loaded in add
				' mode.
				dr = dsD.Tables("Para_Master").NewRow
				With dr
					.Item("DomainID") = cboParameterDomain.SelectedValue
					.Item("ParamDesc") = Trim(txtParameterDescription.Text)
					.Item("ParamName") = Trim(txtParameterName.Text)
					.Item("ParaCaption") = Trim(txtParaCaption.Text)
					.Item("ParamType") = Me.cboParameterType.SelectedIndex
					.Item("ParamVal") = Trim(Me.txtParameterValue.Text)
					If IsQuery.Checked Then
						.Item("IsQuery") = True
						.Item("QueryID") = cboParameterQuery1.SelectedValue
					Else
						.Item("IsQuery") = False
						' A parameter that is not a query stores a null QueryID instead of a stale
						' query id.
						.Item("QueryID") = DBNull.Value
					End If
				End With
				dsD.Tables("Para_Master").Rows.Add(dr)
			Else
				With dsD.Tables("Para_Master").Rows(0)
					.Item("DomainID") = cboParameterDomain.SelectedValue
					.Item("ParamDesc") = Trim(txtParameterDescription.Text)
					.Item("ParaCaption") = Trim(txtParaCaption.Text)
					.Item("ParamName") = Trim(txtParameterName.Text)
					.Item("ParamType") = Me.cboParameterType.SelectedIndex
					.Item("ParamVal") = Trim(Me.txtParameterValue.Text)
					If IsQuery.Checked Then
						.Item("IsQuery") = True
						.Item("QueryID") = cboParameterQuery1.SelectedValue
					Else
						.Item("IsQuery") = False
						.Item("QueryID") = DBNull.Value
					End If
				End With
			End If
			' A return value of -1 is treated as a failed update, and any other count as success.
			rows = goCn.DSUpdate(dsD, mCn, "select * from para_master", "Para_Master")
			CloseConnection(mCn)
			If Not rows = -1 Then
				Me.Close()
			Else
				' RejectChanges undoes the added row or the edits, so the DataSet matches the
				' database again and the user can retry.
				dsD.Tables("Para_Master").RejectChanges()
			End If

		Catch ex As Exception
			MessageBox.Show(ex.Message, "TELLEDOR")
		End Try
	End Sub

	Private Sub btnSave_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSave.ItemClick
		' This repeats the KeyUp check, because Save can be clicked before any key is released.
		If Trim(txtParameterName.Text) <> "" Then
			SaveDetails()
		Else
			MessageBox.Show("Paramter name should not be empty...!", "TELLEDOR")
		End If
	End Sub

	Private Sub IsQuery_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles IsQuery.Click
		If IsQuery.Checked Then
			Me.cboParameterQuery1.Enabled = True
		Else
			Me.cboParameterQuery1.Enabled = False
			Me.cboParameterQuery1.SelectedValue = IsDBNull(True)

		End If
	End Sub

	Private Sub txtParameterName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtParameterName.KeyDown

	End Sub

	Private Sub txtParameterName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtParameterName.KeyUp
		' Save is enabled only while the trimmed name is non-blank.
		If Trim(txtParameterName.Text) = "" Then
			btnSave.Enabled = False
		Else
			btnSave.Enabled = True
		End If
	End Sub

	Private Sub txtParameterName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtParameterName.TextChanged
	
	End Sub

	Private Sub txtParameterName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtParameterName.Validating
		'Test the name against the allowed characters
		Dim sStr As String = "^[a-zA-Z0-9()\-_\s]{0,255}$"
		Dim nameRegex As New Regex(sStr)
		
		If Not nameRegex.IsMatch(Me.txtParameterName.Text.Trim()) Then
			MessageBox.Show("Please enter a valid Parameter Name!!","TELLEDOR")
			' Cancelling the Validating event keeps focus in the name box until the text is valid.
			e.Cancel = True
		End If
	End Sub

	Private Sub txtParameterValue_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtParameterValue.Validating
		' The value is checked only against the type selected at this moment; index 0 and
		' date/time values pass unchecked.
		Select Case Me.cboParameterType.SelectedIndex
			Case 1 'numeric
				' Accepts digits only, with no sign or decimal point: "120" passes, "-1" and "1.5"
				' fail, and an empty value passes.
				Dim sStr As String = "^[0-9]{0,200}$"
				Dim nameRegex As New Regex(sStr)

				If Not nameRegex.IsMatch(Me.txtParameterValue.Text.Trim()) Then
					MessageBox.Show("Please enter a valid Parameter Numeric Value!!", "TELLEDOR")
					e.Cancel = True
				End If
			Case 2  'dateTime
				'nothing here
			Case 3 'logical
				' Accepts a single 0 or 1, or an empty value; "2" and "10" fail.
				Dim sStr As String = "^[0-1]{0,1}$"
				Dim nameRegex As New Regex(sStr)

				If Not nameRegex.IsMatch(Me.txtParameterValue.Text.Trim()) Then
					MessageBox.Show("Please enter a valid Parameter Logical Value 1 For True 0 For False!!", "TELLEDOR")
					e.Cancel = True
				End If
		End Select
	End Sub

End Class
