''' <summary>
''' Starts the program and holds shared helpers. Main sets up the global goCn and goSvr, passes gSvr
''' to ReadEXECommand and takes ExSvrName from the app settings. It then runs frmMain until that
''' window closes. TCN reads database fields as text, and CloseConnection closes OleDb connections.
''' </summary>
Module MyMain
    Public frmMain As frmMainWindow
    Public ContextMenuStrip1 As New ContextMenuStrip
    Public ParamN As String, ParamV As String
    Public rqstID As String

    <STAThread()> _
    Public Sub Main()
        goCn = New clsCn
        goSvr = New clsServer
        goSvr.ReadEXECommand(gSvr)
        goSvr.ExSvrName = System.Configuration.ConfigurationManager.AppSettings("ExSvrName")
        frmMain = New frmMainWindow
        Application.Run(frmMain)
    End Sub

    Public Function TCN(ByVal Field As Object, Optional ByVal IsNumber As Boolean = False) As String
        On Error Resume Next
        ' DBNull gives "0" when IsNumber is set and an empty string otherwise.
        If IsDBNull(Field) Then
            If IsNumber = True Then
                TCN = 0
            Else
                TCN = ""
            End If
        Else
            If IsNumber = True Then
                TCN = Field
            Else
                TCN = Replace(Field, "'", """")
            End If
        End If
    End Function

    Public Sub CloseConnection(ByRef MyCn As System.Data.OleDb.OleDbConnection)
        If MyCn Is Nothing Then Exit Sub
        ' Only an open connection is closed and has the caller's reference set to Nothing through
        ' ByRef.
        If Not MyCn.State = ConnectionState.Closed Then
            MyCn.Close()
            MyCn = Nothing
        End If
    End Sub
End Module
