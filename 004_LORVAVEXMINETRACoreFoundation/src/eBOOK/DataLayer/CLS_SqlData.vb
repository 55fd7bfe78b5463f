Namespace eBOOK.DataLayer
    ''' <summary>
    ''' Runs one parameterised statement on its own connection, opened and closed per call.
    ''' </summary>
    Friend NotInheritable Class CLS_SqlData

        ''' <summary>
        ''' A parameter whose Nothing value is sent as NULL.
        ''' </summary>
        Public Shared Function Param(ByVal Name As String, ByVal Value As Object) As SqlParameter
            Return New SqlParameter(Name, If(Value, DBNull.Value))
        End Function

        Public Shared Function GetTable(ByVal ConnectionString As String, ByVal Sql As String, ByVal ParamArray Parameters() As SqlParameter) As DataTable
            Dim Table As New DataTable
            Using Conn As New SqlConnection(ConnectionString), Cmd As New SqlCommand(Sql, Conn)
                Cmd.Parameters.AddRange(Parameters)
                Using Adapter As New SqlDataAdapter(Cmd)
                    Adapter.Fill(Table)
                End Using
            End Using
            Return Table
        End Function

        Public Shared Function ExecuteScalar(ByVal ConnectionString As String, ByVal Sql As String, ByVal ParamArray Parameters() As SqlParameter) As Object
            Using Conn As New SqlConnection(ConnectionString), Cmd As New SqlCommand(Sql, Conn)
                Cmd.Parameters.AddRange(Parameters)
                Conn.Open()
                Return Cmd.ExecuteScalar()
            End Using
        End Function

        Public Shared Function ExecuteNonQuery(ByVal ConnectionString As String, ByVal Sql As String, ByVal ParamArray Parameters() As SqlParameter) As Integer
            Using Conn As New SqlConnection(ConnectionString), Cmd As New SqlCommand(Sql, Conn)
                Cmd.Parameters.AddRange(Parameters)
                Conn.Open()
                Return Cmd.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>
        ''' A table or column name as a bracketed T-SQL identifier: "a]b" gives "[a]]b]".
        ''' </summary>
        Public Shared Function QuoteName(ByVal Name As String) As String
            Return "[" & Name.Replace("]", "]]") & "]"
        End Function

    End Class
End Namespace
