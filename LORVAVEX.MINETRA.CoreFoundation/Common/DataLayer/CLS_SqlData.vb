Namespace Common.DataLayer
    ''' <summary>
    ''' Runs one T-SQL batch on its own SQL Server connection, opened and closed per call. Values go in
    ''' as parameters: SqlParameters, or a column-to-value list whose items become "@" + the column.
    ''' Nothing is sent as NULL and dates as datetime2; a NULL scalar comes back as Nothing.
    ''' </summary>
    Friend NotInheritable Class CLS_SqlData

        Friend Shared Function Param(ByVal Name As String, ByVal Value As Object) As SqlParameter
            Dim Parameter As New SqlParameter(Name, If(Value, DBNull.Value))
            If TypeOf Value Is Date Then Parameter.SqlDbType = SqlDbType.DateTime2
            Return Parameter
        End Function

        Private Shared Function ToParameters(ByVal Values As Dictionary(Of String, Object)) As SqlParameter()
            Return Values.Select(Function(Item) Param("@" & Item.Key, Item.Value)).ToArray()
        End Function

        Friend Shared Function GetTable(ByVal ConnectionString As String, ByVal Sql As String, ByVal Values As Dictionary(Of String, Object)) As DataTable
            Return GetTable(ConnectionString, Sql, ToParameters(Values))
        End Function

        Friend Shared Function GetTable(ByVal ConnectionString As String, ByVal Sql As String, ByVal ParamArray Parameters() As SqlParameter) As DataTable
            Dim Table As New DataTable
            Using Conn As New SqlConnection(ConnectionString), Cmd As New SqlCommand(Sql, Conn)
                Cmd.Parameters.AddRange(Parameters)
                Using Adapter As New SqlDataAdapter(Cmd)
                    Adapter.Fill(Table)
                End Using
            End Using
            Return Table
        End Function

        Friend Shared Function ExecuteScalar(ByVal ConnectionString As String, ByVal Sql As String, ByVal Values As Dictionary(Of String, Object)) As Object
            Return ExecuteScalar(ConnectionString, Sql, ToParameters(Values))
        End Function

        Friend Shared Function ExecuteScalar(ByVal ConnectionString As String, ByVal Sql As String, ByVal ParamArray Parameters() As SqlParameter) As Object
            Using Conn As New SqlConnection(ConnectionString), Cmd As New SqlCommand(Sql, Conn)
                Cmd.Parameters.AddRange(Parameters)
                Conn.Open()
                Dim Result = Cmd.ExecuteScalar()
                Return If(IsDBNull(Result), Nothing, Result)
            End Using
        End Function

        Friend Shared Function ExecuteNonQuery(ByVal ConnectionString As String, ByVal Sql As String, ByVal Values As Dictionary(Of String, Object)) As Integer
            Return ExecuteNonQuery(ConnectionString, Sql, ToParameters(Values))
        End Function

        Friend Shared Function ExecuteNonQuery(ByVal ConnectionString As String, ByVal Sql As String, ByVal ParamArray Parameters() As SqlParameter) As Integer
            Using Conn As New SqlConnection(ConnectionString), Cmd As New SqlCommand(Sql, Conn)
                Cmd.Parameters.AddRange(Parameters)
                Conn.Open()
                Return Cmd.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>
        ''' A command on the caller's open connection and transaction.
        ''' </summary>
        Friend Shared Function NewCommand(ByVal Connection As SqlConnection, ByVal Sql As String, ByVal Values As Dictionary(Of String, Object), ByVal Transaction As SqlTransaction) As SqlCommand
            Dim Command As New SqlCommand(Sql, Connection, Transaction)
            Command.Parameters.AddRange(ToParameters(Values))
            Return Command
        End Function

        ''' <summary>
        ''' INSERT of every value but the identity column Id, returning the new Id.
        ''' </summary>
        Friend Shared Function InsertSql(ByVal Table As String, ByVal Values As Dictionary(Of String, Object), ByVal Id As String) As String
            Dim Columns = Values.Keys.Where(Function(c) c <> Id).ToList()
            Return String.Format("INSERT INTO {0} ({1}) VALUES ({2}); SELECT CAST(SCOPE_IDENTITY() AS int);", Table, String.Join(", ", Columns), String.Join(", ", Columns.Select(Function(c) "@" & c)))
        End Function

        ''' <summary>
        ''' UPDATE of every value but Id, on the row with that Id.
        ''' </summary>
        Friend Shared Function UpdateSql(ByVal Table As String, ByVal Values As Dictionary(Of String, Object), ByVal Id As String) As String
            Return String.Format("UPDATE {0} SET {1} WHERE {2} = @{2};", Table, String.Join(", ", Values.Keys.Where(Function(c) c <> Id).Select(Function(c) c & " = @" & c)), Id)
        End Function

        ''' <summary>
        ''' One parameter per list item (@Prefix0, @Prefix1, ...) added to Values; returns their names
        ''' joined for an IN (...) list.
        ''' </summary>
        Friend Shared Function InList(ByVal Prefix As String, ByVal Items As IEnumerable, ByVal Values As Dictionary(Of String, Object)) As String
            Dim Names As New List(Of String)
            For Each Item In Items
                Values.Add(Prefix & Names.Count, Item)
                Names.Add("@" & Prefix & Names.Count)
            Next
            Return String.Join(", ", Names)
        End Function

        ''' <summary>
        ''' A column of a row, with NULL as Nothing.
        ''' </summary>
        Friend Shared Function Value(ByVal Row As DataRow, ByVal Column As String) As Object
            Return If(IsDBNull(Row(Column)), Nothing, Row(Column))
        End Function

        ''' <summary>
        ''' A table or column name as a bracketed T-SQL identifier: "a]b" gives "[a]]b]".
        ''' </summary>
        Friend Shared Function QuoteName(ByVal Name As String) As String
            Return "[" & Name.Replace("]", "]]") & "]"
        End Function

    End Class
End Namespace
