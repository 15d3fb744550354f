' Stand-in for Microsoft SQL Server: the command line
'   SqlServer.exe <port> <dataFolder> [file.sql ...]
' runs each file on the database named by its base name, then serves on 127.0.0.1:<port> until killed.

Module Program

    Sub Main(args As String())
        If args.Length < 2 Then
            Console.Error.WriteLine("usage: SqlServer.exe <port> <dataFolder> [file.sql ...]")
            Environment.Exit(2)
        End If
        Dim server As New TdsServer(args(1), CInt(args(0)))
        For k As Integer = 2 To args.Length - 1
            Try
                server.RunScript(Path.GetFileNameWithoutExtension(args(k)), File.ReadAllText(args(k)))
            Catch ex As Exception
                Console.Error.WriteLine(args(k) & ": " & ex.Message)
            End Try
        Next
        server.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" & server.Port)
        Thread.Sleep(Timeout.Infinite)
    End Sub

End Module
