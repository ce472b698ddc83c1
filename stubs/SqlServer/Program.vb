' Stand-in for SQL Server: the console start.
' SqlServerStandIn.exe [--port N] script.sql ... listens on 127.0.0.1 (port 1433 unless given),
' runs the T-SQL scripts given, in order, and serves until stopped.
Module Program

    Sub Main(ByVal args As String())
        Dim port As Integer = 1433
        Dim scripts As New List(Of String)
        Dim i As Integer = 0
        Do While i < args.Length
            If args(i) = "--port" AndAlso i + 1 < args.Length Then
                port = Integer.Parse(args(i + 1))
                i += 1
            Else
                scripts.Add(args(i))
            End If
            i += 1
        Loop
        Dim server As New Server(port)
        For Each script As String In scripts
            server.RunScript(File.ReadAllText(script))
        Next
        server.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" & port)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

End Module
