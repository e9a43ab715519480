Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.oledb

Imports System.Drawing.Printing
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraBars
''' <summary>
''' Checks a registration code and an activation code typed by the user, and on success saves them
''' into the sign table and closes with DialogResult OK. btnRegister_Click calls CHK_REG, which
''' needs at least one row in sign and then runs GenerateRegKey before GenerateActKey. That order
''' matters because the two methods share state through the class fields: RegDKey feeds Reg12Key and
''' RegAsciiKey, and RegAsciiKey feeds ActAsciiKey. The registration check passes only when the
''' entered registration code equals its own first 12 characters, and the activation code must equal
''' the value derived from it.
''' </summary>
Public Class frmActivation
    Private mCn As OleDb.OleDbConnection
    Private ds As New DataSet
    Private sStr As String
    ''' <summary>
    ''' Both arrays have upper bound 11, so each holds 12 entries, one per character position of the
    ''' registration code.
    ''' </summary>
    Private i1(11) As String, i2(11) As Integer
    Private RegDKey, ActDKey, Reg12Key, ActAsciiKey, RegAsciiKey, Act6Key As String

    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click
        Dim ActiveConn As New OleDb.OleDbConnection
        Dim myComm As New OleDb.OleDbCommand
        Try
            If CHK_REG() = True Then
                goCn.SetConnectionProperties(ActiveConn, goSvr.DataPath, gSvr, "Admin", Constant.KeyPass)
                ' With no WHERE clause, this writes the same keys into every row of sign.
                sStr = "Update sign Set ActKey = ?, RegKey = ?"
                myComm.Connection = ActiveConn
                myComm.CommandText = sStr
                myComm.Parameters.AddWithValue("@ActKey", Trim(ActAsciiKey))
                myComm.Parameters.AddWithValue("@RegKey", Trim(Reg12Key))
                myComm.ExecuteNonQuery()
                CloseConnection(ActiveConn)
                MsgBox("Registered Successfully...")
                Me.DialogResult = DialogResult.OK
                Me.Close()
            Else
                MessageBox.Show("Registration Code and Activation Code are Invalid", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CloseConnection(ActiveConn)
        End Try
    End Sub

    Private Sub frmActivation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Cancel Then
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        End If

    End Sub

    Private Sub frmActivation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitData()
    End Sub
    Private Sub InitData()
        Try
            goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "DB_PASSWORD")
            sStr = "SELECT * FROM sign"
            goCn.OpenRecordsetEditable(ds, sStr, mCn, "sign")
            CloseConnection(mCn)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CloseConnection(mCn)
        End Try
    End Sub
    Private Function CHK_REG() As Boolean
        Dim signSet As DataSet = New DataSet()
        Dim CurConn As New OleDb.OleDbConnection
        Dim sStr As String = ""

        goCn.SetConnectionProperties(CurConn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "DB_PASSWORD")
        sStr = "SELECT * FROM sign"
        goCn.OpenRecordsetEditable(signSet, sStr, CurConn, "Sign")
        ' An empty sign table fails the check without ever reading the text boxes.
        If signSet.Tables(0).Rows.Count <> 0 Then
            RegDKey = Trim(Me.txtRegCode.Text)
            ActDKey = Trim(Me.txtActCode.Text)

            Call GenerateRegKey()
            Call GenerateActKey()

            ' Reg12Key is the first 12 characters of RegDKey, so this half matches only when the
            ' entered code is 12 characters or shorter.
            If RegDKey = Reg12Key And ActDKey = ActAsciiKey Then
                Return True
            Else
                Return False
            End If

        End If
        Return False
    End Function

    Public Sub GenerateRegKey()

        Try
            ' Mid returns an empty string past the end of the text, so a short code leaves
            ' trailing entries empty.
            i1(0) = Mid(RegDKey, 1, 1)
            i1(1) = Mid(RegDKey, 2, 1)
            i1(2) = Mid(RegDKey, 3, 1)
            i1(3) = Mid(RegDKey, 4, 1)
            i1(4) = Mid(RegDKey, 5, 1)
            i1(5) = Mid(RegDKey, 6, 1)
            i1(6) = Mid(RegDKey, 7, 1)
            i1(7) = Mid(RegDKey, 8, 1)
            i1(8) = Mid(RegDKey, 9, 1)
            i1(9) = Mid(RegDKey, 10, 1)
            i1(10) = Mid(RegDKey, 11, 1)
            i1(11) = Mid(RegDKey, 12, 1)

            Dim s1 As String = i1(0) & i1(1) & i1(2) & i1(3) & i1(4) & i1(5) & i1(6) & i1(7) & i1(8) & i1(9) & i1(10) & i1(11)
            Reg12Key = s1

            ' Asc throws on an empty string. The empty Catch then skips the rest, so a code under
            ' 11 characters leaves RegAsciiKey holding its earlier value. Only position 12 is
            ' allowed to be missing.
            i2(0) = Asc(i1(0))
            i2(1) = Asc(i1(1))
            i2(2) = Asc(i1(2))
            i2(3) = Asc(i1(3))
            i2(4) = Asc(i1(4))
            i2(5) = Asc(i1(5))
            i2(6) = Asc(i1(6))
            i2(7) = Asc(i1(7))
            i2(8) = Asc(i1(8))
            i2(9) = Asc(i1(9))
            i2(10) = Asc(i1(10))
            If i1(11) = "" Then
                i2(11) = 0
            Else
                i2(11) = Asc(i1(11))
            End If

            ' Joins the decimal character codes, so "ABCDEFGHIJKL" gives
            ' "656667686970717273747576".
            Dim s2 As String = i2(0) & i2(1) & i2(2) & i2(3) & i2(4) & i2(5) & i2(6) & i2(7) & i2(8) & i2(9) & i2(10) & i2(11)
            RegAsciiKey = s2

        Catch ex As Exception
        End Try

    End Sub
    Public Sub GenerateActKey()
        Dim Act(5) As String
        Dim ActI4(5) As Integer
        ' Picks single digits at positions 11, 3, 6, 12, 1 and 3 of RegAsciiKey. An empty
        ' RegAsciiKey makes CInt throw, which reaches the Catch in btnRegister_Click. For the
        ' string above the picks are 7, 6, 7, 0, 6, 6.
        ActI4(0) = CInt(Mid(RegAsciiKey, 11, 1))
        ActI4(1) = CInt(Mid(RegAsciiKey, 3, 1))
        ActI4(2) = CInt(Mid(RegAsciiKey, 6, 1))
        ActI4(3) = CInt(Mid(RegAsciiKey, 12, 1))
        ActI4(4) = CInt(Mid(RegAsciiKey, 1, 1))
        ActI4(5) = CInt(Mid(RegAsciiKey, 3, 1))

        Act6Key = ActI4(0) & ActI4(1) & ActI4(2) & ActI4(3) & ActI4(4) & ActI4(5)

        ' Each picked digit gets a fixed offset, giving 8, 8, 14, 3, 12, 4 in the example.
        Act(0) = ActI4(0) + 1
        Act(1) = ActI4(1) + 2
        Act(2) = ActI4(2) + 7
        Act(3) = ActI4(3) + 3
        Act(4) = ActI4(4) + 6
        Act(5) = ActI4(5) - 2

        ' A two-character result keeps only its first character, so 14 becomes "1". A last digit
        ' of 0 or 1 gives -2 or -1, which becomes "-".
        If Act(0).Length = 2 Then Act(0) = Strings.Left((Act(0)), 1)
        If Act(1).Length = 2 Then Act(1) = Strings.Left((Act(1)), 1)
        If Act(2).Length = 2 Then Act(2) = Strings.Left((Act(2)), 1)
        If Act(3).Length = 2 Then Act(3) = Strings.Left((Act(3)), 1)
        If Act(4).Length = 2 Then Act(4) = Strings.Left((Act(4)), 1)
        If Act(5).Length = 2 Then Act(5) = Strings.Left((Act(5)), 1)

        ' In the example this gives "881314", the activation code expected for "ABCDEFGHIJKL".
        ActAsciiKey = Act(0) & Act(1) & Act(2) & Act(3) & Act(4) & Act(5)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
