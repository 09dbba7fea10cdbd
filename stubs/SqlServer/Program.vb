' A stand-in for SQL Server (a TDS server on SQLite) written for this project; it is not Microsoft's code.
' Program: reads the command line, runs the start-up scripts into new databases and accepts clients.

Namespace SqlServer

    Public Module Program

        Public DataDir As String = "."
        Public LoginUser As String = "sa"
        Public LoginPassword As String = ""

        Public Function Main(ByVal args As String()) As Integer
            Dim port As Integer = 1433
            Dim scripts As New List(Of KeyValuePair(Of String, String))
            Dim currentDb As String = "master"
            Dim i As Integer = 0
            While i < args.Length
                Dim opt As String = args(i).ToLowerInvariant()
                Dim value As String = If(i + 1 < args.Length, args(i + 1), "")
                Select Case opt
                    Case "--port" : port = CInt(value)
                    Case "--data" : DataDir = value
                    Case "--user" : LoginUser = value
                    Case "--password" : LoginPassword = value
                    Case "--database" : currentDb = value
                    Case "--script" : scripts.Add(New KeyValuePair(Of String, String)(currentDb, value))
                    Case Else
                        Console.Error.WriteLine("unknown option " & args(i))
                        Return 2
                End Select
                i += 2
            End While

            Directory.CreateDirectory(DataDir)

            ' Scripts run only into a database whose file does not exist yet, so a restart keeps the data.
            Dim fresh As New Dictionary(Of String, Boolean)(StringComparer.OrdinalIgnoreCase)
            For Each pair In scripts
                If Not fresh.ContainsKey(pair.Key) Then fresh(pair.Key) = Not File.Exists(DatabasePath(pair.Key))
            Next
            For Each pair In scripts
                If fresh(pair.Key) Then RunScript(pair.Key, pair.Value)
            Next

            Dim listener As New TcpListener(IPAddress.Loopback, port)
            listener.Start()
            Console.WriteLine("listening on 127.0.0.1:" & port)
            Console.Out.Flush()
            Do
                Dim client As TcpClient = listener.AcceptTcpClient()
                Dim session As New TdsSession(client)
                Dim t As New Thread(AddressOf session.Run)
                t.IsBackground = True
                t.Start()
            Loop
        End Function

        Public Function DatabasePath(ByVal name As String) As String
            If name Is Nothing OrElse name.Trim() = "" Then name = "master"
            Return Path.Combine(DataDir, name.Trim() & ".db")
        End Function

        ' Runs a .sql file the way sqlcmd does: batches end at lines that hold only GO.
        Private Sub RunScript(ByVal database As String, ByVal file As String)
            Dim engine As New SqlEngine(DatabasePath(database))
            Try
                Dim batch As New StringBuilder()
                Dim lines As New List(Of String)(IO.File.ReadAllLines(file))
                lines.Add("GO")
                For Each line As String In lines
                    ' Only a line holding GO alone ends a batch here. A line such as GO 5 stays in
                    ' the batch text, whereas sqlcmd runs the batch that many times.
                    If line.Trim().ToUpperInvariant() = "GO" Then
                        Dim sql As String = batch.ToString()
                        batch.Length = 0
                        If sql.Trim() = "" Then Continue For
                        Dim res As ExecResult = engine.Execute(sql, New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase))
                        If res.ErrorText IsNot Nothing Then
                            Console.Error.WriteLine(file & ": batch failed: " & res.ErrorText)
                        End If
                    Else
                        batch.AppendLine(line)
                    End If
                Next
            Catch ex As Exception
                Console.Error.WriteLine(file & ": " & ex.Message)
            Finally
                engine.Close()
            End Try
        End Sub

    End Module

End Namespace
