Imports System.Data.OleDb

' Adds (frmADNMode True) or edits (frmSvrID) one DataServer row of a domain; opened from
' frmDataServer.
Public Class frmSvrConfig
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' This is stamped on the new row only in add mode; an edited row keeps its stored DomainID.
    ''' </summary>
    Public frmDomainID As Integer
    Public frmSvrID As String
    ''' <summary>
    ''' The default is add mode, so to edit, a caller must set this to False and supply frmSvrID.
    ''' </summary>
    Public frmADNMode As Boolean = True
    ''' <summary>
    ''' The connection is set up separately for loading and for saving and is closed after each, so
    ''' no connection stays open while the form is shown.
    ''' </summary>
    Private mCn As OleDbConnection
    Private dsSvr As New DataSet
    ''' <summary>
    ''' In edit mode this row comes from Load; in add mode Save creates it.
    ''' </summary>
    Private dr As DataRow

    Friend WithEvents lblServerName, lblBackEnd, lblDataServerName, lblDatabaseName, lblServerUser, lblServerPassword, lblServerPath, lblServerConnStr As System.Windows.Forms.Label
    Friend WithEvents txtServerName, txtDataServerName, txtDatabaseName, txtServerUser, txtServerPassword, txtServerPath, txtServerConnStr As System.Windows.Forms.TextBox
    Friend WithEvents cboServerBackEnd As System.Windows.Forms.ComboBox
    Friend WithEvents btnSave, btnCancel As System.Windows.Forms.Button

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Dim labels() As Label = {New Label, New Label, New Label, New Label, New Label, New Label, New Label, New Label}
        lblServerName = labels(0) : lblBackEnd = labels(1) : lblDataServerName = labels(2) : lblDatabaseName = labels(3)
        lblServerUser = labels(4) : lblServerPassword = labels(5) : lblServerPath = labels(6) : lblServerConnStr = labels(7)
        txtServerName = New TextBox : txtDataServerName = New TextBox : txtDatabaseName = New TextBox : txtServerUser = New TextBox
        txtServerPassword = New TextBox With {.PasswordChar = "*"c} : txtServerPath = New TextBox : txtServerConnStr = New TextBox
        cboServerBackEnd = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        cboServerBackEnd.Items.AddRange(New Object() {"Access", "SQL Server", "Sybase", "Oracle", "Visual FoxPro", "MySQL", "XML", "DOS FoxPro", "Excel", "SQL Express", "DB2"})
        Dim captions() As String = {"Server Name", "Back End", "Data Server Name", "Database Name", "User", "Password", "Path", "Connection String"}
        Dim editors() As Control = {txtServerName, cboServerBackEnd, txtDataServerName, txtDatabaseName, txtServerUser, txtServerPassword, txtServerPath, txtServerConnStr}
        For i As Integer = 0 To 7
            labels(i).Text = captions(i)
            labels(i).Location = New Point(12, 15 + i * 28)
            labels(i).AutoSize = True
            editors(i).Location = New Point(130, 12 + i * 28)
            editors(i).Size = New Size(250, 20)
            editors(i).TabIndex = i
            Me.Controls.Add(labels(i))
            Me.Controls.Add(editors(i))
        Next
        btnSave = New Button With {.Text = "&Save", .Location = New Point(224, 240), .TabIndex = 8}
        btnCancel = New Button With {.Text = "&Cancel", .Location = New Point(305, 240), .TabIndex = 9}
        Me.Controls.Add(btnSave)
        Me.Controls.Add(btnCancel)
        Me.AcceptButton = btnSave
        Me.CancelButton = btnCancel
        Me.ClientSize = New Size(395, 275)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Text = "Data Server"
    End Sub

    Private Sub frmSvrConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "<db-password>", Nothing, Nothing)
        Dim da As New OleDbDataAdapter("SELECT * FROM DataServer WHERE ServerID = ?", mCn)
        ' In add mode ServerID 0 is queried only so the DataServer table gets its columns for
        ' NewRow at save. Val turns any non-numeric frmSvrID into 0.
        da.SelectCommand.Parameters.AddWithValue("@ServerID", IIf(frmADNMode, 0, Val(frmSvrID)))
        da.Fill(dsSvr, "DataServer")
        CloseConnection(mCn)
        If frmADNMode Then
            Me.Text = "New Data Server"
            ' The enum value is used as a list index, so the Items order above must follow the
            ' enum's order.
            cboServerBackEnd.SelectedIndex = clsServer.svrServerName.svrSQLExpress
        Else
            ' Edit mode needs a row with this ServerID to exist; if none is found, Rows(0) throws.
            dr = dsSvr.Tables("DataServer").Rows(0)
            txtServerName.Text = Trim(TCN(dr("ServerName")))
            ' The stored back-end number is the list index written by Save, so a value outside 0
            ' to 10 throws here.
            cboServerBackEnd.SelectedIndex = TCN(dr("ServerBackEnd"), True)
            txtDataServerName.Text = Trim(TCN(dr("DataServerName")))
            txtDatabaseName.Text = Trim(TCN(dr("DatabaseName")))
            txtServerUser.Text = Trim(TCN(dr("ServerUser")))
            txtServerPassword.Text = Trim(TCN(dr("ServerPassword")))
            txtServerPath.Text = Trim(TCN(dr("ServerPath")))
            txtServerConnStr.Text = Trim(TCN(dr("ServerConnStr")))
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The server name is the only field required; every other field may stay empty and is then
        ' stored as NULL.
        If Trim(txtServerName.Text) = "" Then
            MessageBox.Show("Server name must be entered...!", "TELLEDOR", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If frmADNMode Then
            dr = dsSvr.Tables("DataServer").NewRow
            dr("DomainID") = frmDomainID
        End If
        dr("ServerName") = Trim(txtServerName.Text)
        dr("ServerBackEnd") = cboServerBackEnd.SelectedIndex
        ' An empty user is stored as NULL: frmSearch and frmQueryEdit then connect by path alone.
        dr("DataServerName") = NullIfEmpty(txtDataServerName.Text)
        ' NullIfEmpty trims, so text of only spaces is also stored as NULL.
        dr("DatabaseName") = NullIfEmpty(txtDatabaseName.Text)
        dr("ServerUser") = NullIfEmpty(txtServerUser.Text)
        dr("ServerPassword") = NullIfEmpty(txtServerPassword.Text)
        dr("ServerPath") = NullIfEmpty(txtServerPath.Text)
        dr("ServerConnStr") = NullIfEmpty(txtServerConnStr.Text)
        ' In edit mode the row is already in the table; only a new row has to be added, and only
        ' after all its fields are set.
        If frmADNMode Then dsSvr.Tables("DataServer").Rows.Add(dr)
        goCn.SetConnectionProperties(mCn, goSvr.DataPath, clsServer.svrServerName.svrSQLExpress, "Admin", "<db-password>", Nothing, Nothing)
        ' DSUpdate is given the full table query, and a return of -1 means the save failed.
        Dim iResult As Integer = goCn.DSUpdate(dsSvr, mCn, "SELECT * FROM DataServer", "DataServer")
        CloseConnection(mCn)
        If iResult <> -1 Then
            Me.Close()
        Else
            ' On failure the new row is dropped or the edits are reverted while the form stays
            ' open, so a second Save rebuilds the row from the text boxes.
            dsSvr.Tables("DataServer").RejectChanges()
        End If
    End Sub

    ''' <summary>
    ''' Trims the input: "  " becomes DBNull and " abc " becomes "abc".
    ''' </summary>
    Private Function NullIfEmpty(ByVal s As String) As Object
        If Trim(s) = "" Then Return DBNull.Value
        Return Trim(s)
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closing discards dsSvr, so nothing typed since the last Save is written.
        Me.Close()
    End Sub
End Class
