Imports System.Data.OleDb
Imports System.Xml

Public Class frmUnlockMe

    ''' <summary>
    ''' Enter runs the same unlock path as the button and Escape closes the form. F10 asks for a
    ''' server name and stores it under the ExSvrName key in the executable's config file.
    ''' </summary>
    Private Sub frmUnlockMe_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call btnUnlockLogin_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F10 Then
            Dim MusterRollConnStr As String = InputBox("Enter Data Source to Change", "telleDor")
            ' Blank or whitespace-only input is ignored, so the stored setting is not overwritten
            ' with nothing.
            If Trim(MusterRollConnStr) <> "" Then
                Try
                    ' A non-empty result means no appSettings section was found; load or save
                    ' failures arrive as exceptions instead.
                    If Save_Config_Parameter("ExSvrName", MusterRollConnStr) <> "" Then
                        System.Windows.Forms.MessageBox.Show("Data Source not saved!", "telleDor")
                    End If
                Catch ex As Exception
                    System.Windows.Forms.MessageBox.Show(ex.Message, "telleDor")
                End Try
            End If
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnUnlockLogin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUnlockLogin.Click
        Call InitData()
    End Sub

    ''' <summary>
    ''' Connects to the SQLEXPRESS instance on the server from goSvr.ExSvrName, using the password
    ''' from ExDbPassword in appSettings. It looks up the user by name and password, then marks the
    ''' matching record as logged out and shut down.
    ''' </summary>
    Private Sub InitData()
        Dim connUnLockMe As New OleDbConnection
        Dim _Ds As New DataSet
        Dim oleCmd As New OleDbCommand
        Dim oleDa As New OleDbDataAdapter
        Dim SqlQry As String
        Dim _Server As String
        Try
            _Server = goSvr.ExSvrName
            connUnLockMe.ConnectionString = "Provider=sqloledb;Data Source=" & Trim(_Server) & "\SQLEXPRESS;Initial Catalog=OneKey;User Id=sa;Password=" & System.Configuration.ConfigurationManager.AppSettings("ExDbPassword")
            connUnLockMe.Open()
            oleCmd.Connection = connUnLockMe
            ' OleDb binds ? placeholders by position, so the parameters must be added in this
            ' order; their names are not used for matching.
            SqlQry = "SELECT * FROM UserMaster WHERE UserName = ? AND Password = ?"
            oleCmd.CommandText = SqlQry
            ' Both values are trimmed, so leading or trailing spaces typed into either box do not
            ' affect the match.
            oleCmd.Parameters.AddWithValue("@UserName", Trim(txtLoginUser.Text))
            oleCmd.Parameters.AddWithValue("@Password", Trim(txtPassword.Text))
            oleDa.SelectCommand = oleCmd
            If _Ds.Tables.Contains("UserMaster") Then
                _Ds.Tables("UserMaster").Clear()
            End If
            oleDa.Fill(_Ds, "UserMaster")
            If _Ds.Tables("UserMaster").Rows.Count <> 0 Then
                ' Only the first matching row is changed when several rows match.
                _Ds.Tables("UserMaster").Rows(0)("IsLogedIn") = False
                _Ds.Tables("UserMaster").Rows(0)("IsShutDown") = True
                ' The builder derives the UPDATE from the SELECT. This needs the result to include
                ' a key column; otherwise Update throws and the catch shows the message.
                Dim _Builder As New OleDbCommandBuilder(oleDa)
                oleDa.Update(_Ds, "UserMaster")
                System.Windows.Forms.MessageBox.Show("User Unlocked!", "telleDor")
            Else
                System.Windows.Forms.MessageBox.Show("UserName or Password not matched!", "telleDor")
            End If
            ' Closing an OleDbConnection that never opened does nothing, so the catch path can
            ' close it unconditionally.
            connUnLockMe.Close()
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "telleDor")
            connUnLockMe.Close()
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    ''' <summary>
    ''' Edits the executable's .config file directly. It sets the value of the appSettings add
    ''' element with the given key, or appends a new element when there is none. It returns "ERROR"
    ''' only when the appSettings element is absent.
    ''' </summary>
    Public Function Save_Config_Parameter(ByVal MyKey As String, ByVal MyValue As String) As String
        Dim oXML As New XmlDocument()
        Dim myConfigFile As String
        Dim Myerror As String
        Dim oNodeAdd As XmlNode
        Dim oNode As XmlNode
        Dim oNodeRoot As XmlNode
        Dim oAttr As XmlNode
        Dim oValueAttr As XmlNode
        ' Prevents resolving external DTDs or entities while loading the file.
        oXML.XmlResolver = Nothing
        myConfigFile = System.Windows.Forms.Application.ExecutablePath & ".config"
        Myerror = ""
        oXML.Load(myConfigFile)
        oNode = oXML.DocumentElement.SelectSingleNode("/configuration/appSettings/add[@key=""" & MyKey & """]")
        If oNode Is Nothing Then
            oNode = oXML.CreateNode(XmlNodeType.Element, "add", "")
            oAttr = oXML.CreateNode(XmlNodeType.Attribute, "key", "")
            oAttr.Value = MyKey
            oNode.Attributes.SetNamedItem(oAttr)
            oValueAttr = oXML.CreateNode(XmlNodeType.Attribute, "value", "")
            oValueAttr.Value = MyValue
            oNode.Attributes.SetNamedItem(oValueAttr)
            oNodeRoot = oXML.DocumentElement.SelectSingleNode("/configuration/appSettings")
            If Not oNodeRoot Is Nothing Then
                oNodeAdd = oNodeRoot.AppendChild(oNode)
            Else
                Myerror = "ERROR"
            End If
        Else
            ' Requires the existing element to already have a value attribute.
            oAttr = oNode.Attributes.GetNamedItem("value")
            oAttr.Value = MyValue
        End If
        ' The file is written back even when appSettings was missing, leaving its content
        ' unchanged.
        oXML.Save(myConfigFile)
        oXML = Nothing
        Return Myerror
    End Function
End Class
