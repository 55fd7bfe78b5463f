Namespace Estuder.DataLayer
    ''' <summary>
    ''' Runs one T-SQL batch on its own SQL Server connection, opened and closed per call. Every value
    ''' goes in as a parameter "@" + its key; Nothing is sent as NULL, dates as datetime2, byte arrays
    ''' are given as SqlBinary (typed even when NULL).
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
                Dim Result = NewCommand(Connection, Sql, Values).ExecuteScalar()
                Return If(IsDBNull(Result), Nothing, Result)
            End Using
        End Function

        Friend Shared Function ExecuteNonQuery(ConnectionString As String, Sql As String, Values As Dictionary(Of String, Object)) As Integer
            Using Connection As New SqlClient.SqlConnection(ConnectionString)
                Connection.Open()
                Return NewCommand(Connection, Sql, Values).ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>
        ''' A column of a row, with NULL as Nothing.
        ''' </summary>
        Friend Shared Function Value(Row As DataRow, Column As String) As Object
            Return If(IsDBNull(Row(Column)), Nothing, Row(Column))
        End Function

        ''' <summary>
        ''' One parameter per list item (@Prefix0, @Prefix1, ...) added to Values; returns their names
        ''' joined for an IN (...) list.
        ''' </summary>
        Friend Shared Function InList(Prefix As String, Items As IEnumerable, Values As Dictionary(Of String, Object)) As String
            Dim Names As New List(Of String)
            For Each Item In Items
                Values.Add(Prefix & Names.Count, Item)
                Names.Add("@" & Prefix & Names.Count)
            Next
            Return String.Join(", ", Names)
        End Function

        Friend Shared Function NewCommand(Connection As SqlClient.SqlConnection, Sql As String, Values As Dictionary(Of String, Object), Optional Transaction As SqlClient.SqlTransaction = Nothing) As SqlClient.SqlCommand
            Dim Command As New SqlClient.SqlCommand(Sql, Connection, Transaction)
            For Each Item In Values
                Dim Parameter = Command.Parameters.AddWithValue("@" & Item.Key, If(Item.Value, DBNull.Value))
                If TypeOf Item.Value Is Date Then Parameter.SqlDbType = SqlDbType.DateTime2
            Next
            Return Command
        End Function

    End Class
End Namespace
