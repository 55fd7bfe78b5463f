Namespace ABCP.DataLayer
    ''' <summary>
    ''' Runs one T-SQL batch on its own SQL Server connection, opened and closed per call. Every
    ''' value goes in as a parameter named "@" + its column; Nothing is sent as NULL and dates as
    ''' datetime2.
    ''' </summary>
    Friend NotInheritable Class CLS_SqlData

        Friend Shared Function GetTable(ConnectionString As String, Sql As String, Values As Dictionary(Of String, Object)) As DataTable
            Dim Table As New DataTable()
            Using Connection As New SqlClient.SqlConnection(ConnectionString), Adapter As New SqlClient.SqlDataAdapter(NewCommand(Connection, Sql, Values))
                Adapter.Fill(Table)
            End Using
            Return Table
        End Function

        Friend Shared Function ExecuteScalar(ConnectionString As String, Sql As String, Values As Dictionary(Of String, Object)) As Object
            Using Connection As New SqlClient.SqlConnection(ConnectionString)
                Connection.Open()
                Return NewCommand(Connection, Sql, Values).ExecuteScalar()
            End Using
        End Function

        Friend Shared Function ExecuteNonQuery(ConnectionString As String, Sql As String, Values As Dictionary(Of String, Object)) As Integer
            Using Connection As New SqlClient.SqlConnection(ConnectionString)
                Connection.Open()
                Return NewCommand(Connection, Sql, Values).ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>
        ''' INSERT of every value but the identity column Id, returning the new Id.
        ''' </summary>
        Friend Shared Function InsertSql(Table As String, Values As Dictionary(Of String, Object), Id As String) As String
            Dim Columns = Values.Keys.Where(Function(c) c <> Id).ToList()
            Return String.Format("INSERT INTO {0} ({1}) VALUES ({2}); SELECT CAST(SCOPE_IDENTITY() AS int);", Table, String.Join(", ", Columns), String.Join(", ", Columns.Select(Function(c) "@" & c)))
        End Function

        ''' <summary>
        ''' UPDATE of every value but Id, on the row with that Id.
        ''' </summary>
        Friend Shared Function UpdateSql(Table As String, Values As Dictionary(Of String, Object), Id As String) As String
            Return String.Format("UPDATE {0} SET {1} WHERE {2} = @{2};", Table, String.Join(", ", Values.Keys.Where(Function(c) c <> Id).Select(Function(c) c & " = @" & c)), Id)
        End Function

        ''' <summary>
        ''' A column read from a row, with NULL as Nothing.
        ''' </summary>
        Friend Shared Function Value(Row As DataRow, Column As String) As Object
            Return If(IsDBNull(Row(Column)), Nothing, Row(Column))
        End Function

        Private Shared Function NewCommand(Connection As SqlClient.SqlConnection, Sql As String, Values As Dictionary(Of String, Object)) As SqlClient.SqlCommand
            Dim Command As New SqlClient.SqlCommand(Sql, Connection)
            For Each Item In Values
                Dim Parameter = Command.Parameters.AddWithValue("@" & Item.Key, If(Item.Value, DBNull.Value))
                If TypeOf Item.Value Is Date Then Parameter.SqlDbType = SqlDbType.DateTime2
            Next
            Return Command
        End Function

    End Class
End Namespace
