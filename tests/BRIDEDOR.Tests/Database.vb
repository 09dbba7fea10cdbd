''' <summary>
''' The tests' own reads and writes, through the program's connection string to the stand-in.
''' Values are passed as @p0, @p1, ... in order.
''' </summary>
Friend Module Database

    Friend Function Table(ByVal sql As String, ByVal ParamArray values As Object()) As DataTable
        Dim result As New DataTable
        Using connection As New SqlConnection(BRIDEDOR.Configuration.GetSqlConnString())
            Dim command As SqlCommand = connection.CreateCommand()
            command.CommandText = sql
            For i As Integer = 0 To values.Length - 1
                command.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Call New SqlDataAdapter(command).Fill(result)
        End Using
        Return result
    End Function

    Friend Sub Execute(ByVal sql As String, ByVal ParamArray values As Object())
        Table(sql, values)
    End Sub

End Module
