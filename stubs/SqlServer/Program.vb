' Stands in for SQL Server: serves TDS on 127.0.0.1 (SqlServer.dll <port> "<Npgsql connection string>") or runs a
' T-SQL script split on GO lines (SqlServer.dll --script <file> "<Npgsql connection string>"), on PostgreSQL.

Module Program
    Function Main(args As String()) As Integer
        If args.Length = 3 AndAlso args(0) = "--script" Then
            Using e As New Engine(args(2))
                e.CreateHelpers()
                ' Stops at the first failing batch with exit code 1, unlike sqlcmd, which by
                ' default goes on to the next batch.
                For Each batch In Regex.Split(File.ReadAllText(args(1)), "^[ \t]*GO[ \t]*\r?$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
                    Try
                        e.RunBatch(batch, Nothing, Sub(r) Return)
                    Catch ex As Exception
                        Console.Error.WriteLine(If(TypeOf ex Is PostgresException, CType(ex, PostgresException).MessageText, ex.Message) & vbLf & batch.Trim())
                        Return 1
                    End Try
                Next
            End Using
            Return 0
        End If
        If args.Length <> 2 Then
            Console.Error.WriteLine("usage: SqlServer <port> ""<Npgsql connection string>"" | --script <file> ""<Npgsql connection string>""")
            Return 2
        End If
        Using e As New Engine(args(1))
            e.CreateHelpers()
        End Using
        Dim listener As New TcpListener(IPAddress.Loopback, Integer.Parse(args(0)))
        listener.Start()
        Console.WriteLine("SQL Server stand-in listening on port " & args(0))
        Do
            Dim s As New Session(listener.AcceptTcpClient(), args(1))
            Dim th As New Threading.Thread(AddressOf s.Run) With {.IsBackground = True}
            th.Start()
        Loop
    End Function
End Module
