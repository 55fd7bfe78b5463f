Namespace DataAccess
''' <summary>
''' Runs one statement on the caller's connection and transaction; the caller opens, commits and
''' closes them.
''' </summary>
Public NotInheritable Class SqlHelper

    Public Shared Function ExecuteDatatable(ByVal SelectStatement As String, ByVal Transaction As SqlTransaction) As DataTable
        Dim dt As New DataTable()
        Using cmd As New SqlCommand(SelectStatement, Transaction.Connection, Transaction)
            Using da As New SqlDataAdapter(cmd)
                da.Fill(dt)
            End Using
        End Using
        Return dt
    End Function

    Public Shared Function ExecuteScalar(ByVal SqlStatement As String, ByVal Connection As SqlConnection, ByVal Transaction As SqlTransaction) As Object
        Using cmd As New SqlCommand(SqlStatement, Connection, Transaction)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' CommandTimeout is in seconds; 0 waits without limit.
    ''' </summary>
    Public Shared Function ExecuteNonQuery(ByVal SqlStatement As String, ByVal Connection As SqlConnection, ByVal Transaction As SqlTransaction, ByVal CommandTimeout As Integer) As Integer
        Using cmd As New SqlCommand(SqlStatement, Connection, Transaction)
            cmd.CommandTimeout = CommandTimeout
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

End Class
End Namespace
