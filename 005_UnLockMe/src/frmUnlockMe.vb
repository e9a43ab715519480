' Lets a user whose user name and password match a UserMaster row reset that row's IsLogedIn and
' IsShutDown flags. The user name and password come from the form's text boxes, and the server
' name comes from the keyboard. Enter or the unlock button runs InitData, which builds a
' connection from appSettings values, selects the matching row and writes the flags back through a
' command builder. F10 asks for a new server name and stores it with Save_Config_Parameter, which
' edits the executable's own .config file in place.
Imports System.Xml
Imports System.Data.OleDb

Public Class frmUnlockMe

    Private Sub frmUnlockMe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter reuses the unlock button's handler, passing the key event arguments as its
        ' EventArgs.
        If e.KeyCode = Keys.Enter Then
            btnUnlockLogin_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F10 Then
            Dim SvrName As String
            SvrName = InputBox("Enter Data Source to Change", "telleDor")
            ' Blank or whitespace-only input, including the empty string InputBox returns on
            ' Cancel, leaves the config file untouched.
            If Trim(SvrName) <> "" Then
                Save_Config_Parameter("ExSvrName", SvrName)
            End If

        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnUnlockLogin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUnlockLogin.Click
        InitData()
    End Sub

    Private Sub InitData()
        Dim myConn As New System.Data.OleDb.OleDbConnection
        Dim myDataSet As New System.Data.DataSet
        Dim myCommand As New System.Data.OleDb.OleDbCommand
        Dim SQLSelect As String
        Dim myDA As New System.Data.OleDb.OleDbDataAdapter
        Dim objDA As OleDbCommandBuilder
        Dim SourceSvrName As String
        Try
            SourceSvrName = DirectCast(System.Configuration.ConfigurationSettings.AppSettings("ExSvrName"), String)
            ' "\SQLEXPRESS" is appended, so the stored ExSvrName must be the machine name alone,
            ' without an instance suffix.
            myConn.ConnectionString = "Provider=sqloledb;Data Source=" & Trim(SourceSvrName) & "\SQLEXPRESS;" & _
                                           "Initial Catalog=OneKey;User Id=sa;" & _
                                           "Password=" & DirectCast(System.Configuration.ConfigurationSettings.AppSettings("ExDbPassword"), String)

            myConn.Open()
            myCommand.Connection = myConn
            ' OleDb binds parameters by position, not name, so the two AddWithValue calls must
            ' stay in the order of the question marks.
            SQLSelect = "SELECT * FROM UserMaster WHERE UserName = ? AND Password = ?"
            myCommand.CommandText = SQLSelect
            myCommand.Parameters.AddWithValue("@UserName", Trim(Me.txtLoginUser.Text))
            myCommand.Parameters.AddWithValue("@Password", Trim(Me.txtPassword.Text))
            myDA.SelectCommand = myCommand

            If myDataSet.Tables.Contains("UserMaster") Then
                myDataSet.Tables("UserMaster").Clear()
            End If
            myDA.Fill(myDataSet, "UserMaster")
            ' The row count is used as a Boolean, so any nonzero count is a match, and only the
            ' first returned row is changed.
            If myDataSet.Tables("UserMaster").Rows.Count Then
                myDataSet.Tables("UserMaster").Rows(0)("IsLogedIn") = False
                myDataSet.Tables("UserMaster").Rows(0)("IsShutDown") = True
                ' The command builder generates the UPDATE from the select, so it must exist
                ' before Update, and the select must return a key column.
                objDA = New OleDb.OleDbCommandBuilder(myDA)
                myDA.Update(myDataSet, "UserMaster")
                MessageBox.Show("User Unlocked!", "telleDor")
            Else
                MessageBox.Show("UserName or Password not matched!", "telleDor")
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "telleDor")
            myConn.Close()
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns an empty string on success and "ERROR" when the file has no appSettings element.
    ''' </summary>
    Public Function Save_Config_Parameter(ByVal MyKey As String, ByVal MyValue As String) As String

        Dim ThisXMLDoc As New XmlDocument
        Dim ThisConfiFile As String
        Dim MyNewNode As XmlNode
        Dim MyNewNodeValue As XmlNode
        Dim TargetNode As XmlNode
        Dim ParentNode As XmlNode

        ' For example, UnlockMe.exe gives UnlockMe.exe.config beside it.
        ThisConfiFile = Application.ExecutablePath & ".config"
        Save_Config_Parameter = ""

        ' With no resolver, Load fetches no external DTDs or entities.
        ThisXMLDoc.XmlResolver = Nothing
        ThisXMLDoc.Load(ThisConfiFile)
        'LookUp for the KEY
        TargetNode = ThisXMLDoc.DocumentElement.SelectSingleNode("/configuration/appSettings/add[@key=" & Chr(34) & MyKey & Chr(34) & "]")
        If TargetNode Is Nothing Then
            'Key doesn't exist. We must create it
            TargetNode = ThisXMLDoc.CreateNode(XmlNodeType.Element, "add", "")

            'KEY Node
            MyNewNode = ThisXMLDoc.CreateNode(XmlNodeType.Attribute, "key", "")
            MyNewNode.Value = MyKey
            TargetNode.Attributes.SetNamedItem(MyNewNode)

            'VALUE Node
            MyNewNodeValue = ThisXMLDoc.CreateNode(XmlNodeType.Attribute, "value", "")
            MyNewNodeValue.Value = MyValue
            TargetNode.Attributes.SetNamedItem(MyNewNodeValue)

            ParentNode = ThisXMLDoc.DocumentElement.SelectSingleNode("/configuration/appSettings")
            If Not ParentNode Is Nothing Then
                ParentNode.AppendChild(TargetNode)
            Else
                Save_Config_Parameter = "ERROR"
            End If
        Else
            'Key Found
            TargetNode.Attributes.GetNamedItem("value").Value = MyValue
        End If
        ' Save rewrites the whole file, even when "ERROR" is returned and the new element was
        ' never attached.
        ThisXMLDoc.Save(ThisConfiFile)
        ThisXMLDoc = Nothing
    End Function

End Class
