' Starts the database and loads Data\ZallaVoSample.sql: the sample report data and the report
' definitions 900001 and 900002 in OneKey.
Public Class SampleData
    Public Sub New()
        Dim root As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until IO.File.Exists(IO.Path.Combine(root, "stubs", "db.sh"))
            root = IO.Path.GetDirectoryName(root.TrimEnd("/"c, "\"c))
        Loop
        Dim script As String = IO.Path.Combine(root, "007_ZallaVo", "tests", "Data", "ZallaVoSample.sql")
        Run("bash " & IO.Path.Combine(root, "stubs", "db.sh") & " start")
        Run("mariadb -h 127.0.0.1 -P 3306 -u sa < '" & script & "'")
    End Sub

    Private Shared Sub Run(ByVal command As String)
        Dim p As Process = Process.Start(New ProcessStartInfo("bash", "-c """ & command & """") With {.UseShellExecute = False})
        p.WaitForExit()
        If p.ExitCode <> 0 Then Throw New Exception(command & " exited with " & p.ExitCode)
    End Sub
End Class
