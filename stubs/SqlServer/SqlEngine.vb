' A stand-in for SQL Server (a TDS server on SQLite) written for this project; it is not Microsoft's code.
' SqlEngine: runs the T-SQL it is given on one SQLite connection, after rewriting the few T-SQL
' forms SQLite lacks, and keeps stored procedures in a table of its own.

Namespace SqlServer

    ' Kinds of result column, chosen from the values read.
    Public Enum ColKind
        Text
        Whole
        Float
        Stamp
    End Enum

    Public Class ResultSet
        Public Names As String()
        Public Kinds As ColKind()
        Public Rows As New List(Of Object())
    End Class

    Public Class ExecResult
        Public Sets As New List(Of ResultSet)
        Public RecordsAffected As Integer = -1
        Public ErrorText As String
        Public ErrorNumber As Integer = 50000
    End Class

    Public Class SqlEngine

        Private ReadOnly conn As SqliteConnection

        Public Sub New(ByVal file As String)
            conn = New SqliteConnection("Data Source=" & file & ";Version=3")
            conn.Open()
            RunPlain("PRAGMA busy_timeout = 10000")
            RunPlain("CREATE TABLE IF NOT EXISTS sqlserver_procedures (name TEXT PRIMARY KEY COLLATE NOCASE, params TEXT, body TEXT)")
        End Sub

        Public Sub Close()
            conn.Close()
        End Sub

        ' Runs a statement with no result and no parameters (BEGIN, COMMIT, ROLLBACK, pragmas).
        Public Sub RunPlain(ByVal sql As String)
            Using cmd As SqliteCommand = conn.CreateCommand()
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        ' Runs a batch. Result sets read before an error are kept; the error is reported in ErrorText.
        Public Function Execute(ByVal sql As String, ByVal params As Dictionary(Of String, Object)) As ExecResult
            Dim res As New ExecResult()
            Try
                If Regex.IsMatch(StripLeadingComments(sql), "^CREATE\s+PROC(EDURE)?\b", RegexOptions.IgnoreCase) Then
                    CreateProcedure(StripLeadingComments(sql), res)
                    Return res
                End If
                Using cmd As SqliteCommand = conn.CreateCommand()
                    cmd.CommandText = Rewrite(sql)
                    For Each kv In params
                        Dim name As String = If(kv.Key.StartsWith("@"), kv.Key, "@" & kv.Key)
                        cmd.Parameters.AddWithValue(name, If(kv.Value, DBNull.Value))
                    Next
                    Using rdr As SqliteDataReader = cmd.ExecuteReader()
                        Do
                            If rdr.FieldCount > 0 Then res.Sets.Add(ReadSet(rdr))
                        Loop While rdr.NextResult()
                        ' Mono.Data.Sqlite reports 0, not -1, for a batch that changed nothing; a query
                        ' that returned a result set and changed nothing reports -1, as SQL Server does.
                        res.RecordsAffected = rdr.RecordsAffected
                        If res.RecordsAffected = 0 AndAlso res.Sets.Count > 0 Then res.RecordsAffected = -1
                    End Using
                End Using
            Catch ex As Exception
                ' Every SQLite error keeps ErrorNumber 50000 here, where SQL Server gives each
                ' error its own number.
                res.ErrorText = CleanMessage(ex.Message)
            End Try
            Return res
        End Function

        ' Mono.Data.Sqlite puts a line "SQLite error" before SQLite's own message; only the latter is kept.
        Public Shared Function CleanMessage(ByVal message As String) As String
            message = message.Trim()
            Dim m As Match = Regex.Match(message, "^SQLite error\s*\r?\n(?<rest>[\s\S]+)$")
            If m.Success Then Return m.Groups("rest").Value.Trim()
            Return message
        End Function

        Private Function ReadSet(ByVal rdr As SqliteDataReader) As ResultSet
            Dim rs As New ResultSet()
            Dim n As Integer = rdr.FieldCount
            ReDim rs.Names(n - 1)
            ReDim rs.Kinds(n - 1)
            For i As Integer = 0 To n - 1
                rs.Names(i) = rdr.GetName(i)
            Next
            While rdr.Read()
                Dim row(n - 1) As Object
                For i As Integer = 0 To n - 1
                    Try
                        row(i) = rdr.GetValue(i)
                    Catch ex As FormatException
                        row(i) = rdr.GetString(i) ' e.g. text in a datetime column that is not a date
                    End Try
                Next
                rs.Rows.Add(row)
            End While
            ' A column is whole numbers, floats or dates only when every non-null value is.
            For i As Integer = 0 To n - 1
                ' A column that has no rows, or whose values are all NULL, is reported as text
                ' here. SQL Server reports the column's declared type instead.
                Dim kind As ColKind = ColKind.Text
                Dim seen As Boolean = False
                For Each row In rs.Rows
                    Dim v As Object = row(i)
                    If v Is Nothing OrElse TypeOf v Is DBNull Then Continue For
                    Dim k As ColKind
                    If TypeOf v Is Long OrElse TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Byte Then
                        k = ColKind.Whole
                    ElseIf TypeOf v Is Double OrElse TypeOf v Is Decimal OrElse TypeOf v Is Single Then
                        k = ColKind.Float
                    ElseIf TypeOf v Is DateTime Then
                        k = ColKind.Stamp
                    Else
                        k = ColKind.Text
                    End If
                    If Not seen Then
                        kind = k
                        seen = True
                    ElseIf kind <> k Then
                        If (kind = ColKind.Whole OrElse kind = ColKind.Float) AndAlso (k = ColKind.Whole OrElse k = ColKind.Float) Then
                            kind = ColKind.Float
                        Else
                            kind = ColKind.Text
                        End If
                    End If
                Next
                rs.Kinds(i) = kind
            Next
            Return rs
        End Function

        ' ---- T-SQL rewrites: convert(varchar(n), X, 103) and YEAR(X) ----

        Public Shared Function Rewrite(ByVal sql As String) As String
            Dim start As Integer = 0
            Do
                Dim m As Match = Regex.Match(sql.Substring(start), "\bconvert\s*\(\s*n?varchar\s*\(\s*\d+\s*\)\s*,", RegexOptions.IgnoreCase)
                If Not m.Success Then Exit Do
                Dim argStart As Integer = start + m.Index + m.Length
                Dim close As Integer = FindClose(sql, argStart)
                If close < 0 Then Exit Do
                Dim inner As String = sql.Substring(argStart, close - argStart)
                Dim comma As Integer = LastTopLevelComma(inner)
                ' Only style 103 is rewritten, and the varchar length is dropped, so the result is
                ' not cut to n characters as SQL Server would cut it. SQLite's strftime also gives
                ' NULL for text it does not read as a date.
                If comma >= 0 AndAlso inner.Substring(comma + 1).Trim() = "103" Then
                    Dim repl As String = "strftime('%d/%m/%Y', " & inner.Substring(0, comma).Trim() & ")"
                    sql = sql.Substring(0, start + m.Index) & repl & sql.Substring(close + 1)
                    start = start + m.Index + repl.Length
                Else
                    ' CONVERT calls with any other style stay as written. SQLite has no CONVERT
                    ' function, so such a batch fails here where SQL Server would run it.
                    start = argStart
                End If
            Loop
            start = 0
            Do
                Dim m As Match = Regex.Match(sql.Substring(start), "(?<![\[\.\w])YEAR\s*\(", RegexOptions.IgnoreCase)
                If Not m.Success Then Exit Do
                Dim argStart As Integer = start + m.Index + m.Length
                Dim close As Integer = FindClose(sql, argStart)
                If close < 0 Then Exit Do
                Dim repl As String = "CAST(strftime('%Y', " & sql.Substring(argStart, close - argStart).Trim() & ") AS INTEGER)"
                sql = sql.Substring(0, start + m.Index) & repl & sql.Substring(close + 1)
                start = start + m.Index + repl.Length
            Loop
            Return sql
        End Function

        ' Index of the ")" closing a parenthesis opened just before pos, skipping quoted text.
        Private Shared Function FindClose(ByVal s As String, ByVal pos As Integer) As Integer
            Dim depth As Integer = 0
            Dim quoted As Boolean = False
            For i As Integer = pos To s.Length - 1
                Dim c As Char = s(i)
                If c = "'"c Then
                    quoted = Not quoted
                ElseIf Not quoted Then
                    If c = "("c Then
                        depth += 1
                    ElseIf c = ")"c Then
                        If depth = 0 Then Return i
                        depth -= 1
                    End If
                End If
            Next
            Return -1
        End Function

        Private Shared Function LastTopLevelComma(ByVal s As String) As Integer
            Dim depth As Integer = 0
            Dim quoted As Boolean = False
            Dim found As Integer = -1
            For i As Integer = 0 To s.Length - 1
                Dim c As Char = s(i)
                If c = "'"c Then
                    quoted = Not quoted
                ElseIf Not quoted Then
                    If c = "("c Then depth += 1
                    If c = ")"c Then depth -= 1
                    If c = ","c AndAlso depth = 0 Then found = i
                End If
            Next
            Return found
        End Function

        Private Shared Function StripLeadingComments(ByVal sql As String) As String
            Return Regex.Replace(sql, "^(\s*--[^\n]*(\n|$))*\s*", "")
        End Function

        ' ---- Stored procedures ----

        Private Sub CreateProcedure(ByVal sql As String, ByVal res As ExecResult)
            Dim m As Match = Regex.Match(sql, "^CREATE\s+PROC(?:EDURE)?\s+(?<name>(?:\[[^\]]+\]|[\w#$]+)(?:\.(?:\[[^\]]+\]|[\w#$]+))?)(?<params>.*?)\bAS\b(?<body>.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If Not m.Success Then
                res.ErrorNumber = 102
                res.ErrorText = "Incorrect syntax near 'PROCEDURE'."
                Return
            End If
            Dim name As String = CleanName(m.Groups("name").Value)
            Dim names As New List(Of String)
            For Each pm As Match In Regex.Matches(m.Groups("params").Value, "@[\w#$@]+")
                names.Add(pm.Value)
            Next
            ' The body is stored without being checked, so a syntax error in it shows only when
            ' the procedure is called, whereas SQL Server rejects it at CREATE.
            Dim body As String = m.Groups("body").Value.Trim()
            Dim wrapped As Match = Regex.Match(body, "^BEGIN\b(?!\s+TRAN)(?<inner>.*)\bEND\s*;?$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If wrapped.Success Then body = wrapped.Groups("inner").Value.Trim()
            If FindProcedure(name) IsNot Nothing Then
                res.ErrorNumber = 2714
                res.ErrorText = "There is already an object named '" & name & "' in the database."
                Return
            End If
            Using cmd As SqliteCommand = conn.CreateCommand()
                cmd.CommandText = "INSERT INTO sqlserver_procedures (name, params, body) VALUES (@n, @p, @b)"
                cmd.Parameters.AddWithValue("@n", name)
                cmd.Parameters.AddWithValue("@p", String.Join(vbLf, names.ToArray()))
                cmd.Parameters.AddWithValue("@b", body)
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        ' "[dbo].[X]", "dbo.X" and "[X]" all give "X".
        Public Shared Function CleanName(ByVal name As String) As String
            name = name.Replace("[", "").Replace("]", "").Trim()
            If name.ToLowerInvariant().StartsWith("dbo.") Then name = name.Substring(4)
            Return name
        End Function

        ' Returns {params, body} of a stored procedure, or Nothing.
        Private Function FindProcedure(ByVal name As String) As String()
            Using cmd As SqliteCommand = conn.CreateCommand()
                cmd.CommandText = "SELECT params, body FROM sqlserver_procedures WHERE name = @n"
                cmd.Parameters.AddWithValue("@n", name)
                Using rdr As SqliteDataReader = cmd.ExecuteReader()
                    If Not rdr.Read() Then Return Nothing
                    Return New String() {rdr.GetString(0), rdr.GetString(1)}
                End Using
            End Using
        End Function

        ' Runs a stored procedure, named as CleanName gives it; declared parameters the call does not give are NULL.
        Public Function CallProcedure(ByVal name As String, ByVal given As Dictionary(Of String, Object)) As ExecResult
            Dim proc As String()
            Try
                proc = FindProcedure(name)
            Catch ex As Exception
                Return New ExecResult() With {.ErrorText = CleanMessage(ex.Message)}
            End Try
            If proc Is Nothing Then
                Return New ExecResult() With {.ErrorNumber = 2812, .ErrorText = "Could not find stored procedure '" & name & "'."}
            End If
            Dim bound As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            For Each p As String In proc(0).Split(New Char() {ChrW(10)}, StringSplitOptions.RemoveEmptyEntries)
                Dim v As Object = Nothing
                ' Defaults declared for parameters are ignored here. SQL Server would use a
                ' declared default, and reports error 201 when the call omits a parameter that has
                ' no default.
                If Not given.TryGetValue(p, v) Then v = DBNull.Value
                bound(p) = v
            Next
            Return Execute(proc(1), bound)
        End Function

    End Class

End Namespace
