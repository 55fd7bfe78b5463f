' Wraps one SqlConnection and a read-committed SqlTransaction, both opened by the constructor, so
' every statement run through the Execute methods joins the same transaction. Callers run their
' statements, then end the unit of work with CommitTransaction or RollBackTransaction, and each of
' these also closes the connection. Dispose cleans up the transaction and connection if neither
' was called.
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA.DataAccess

Namespace DataAccess
Public Class CLS_SqlCommandWithTransaction
    Implements IDisposable
    Public Property Connection As SqlConnection
    Public Property Transaction As SqlTransaction
    Private disposedValue As Boolean = False

    Public Sub New(ByVal ConnectionString As String)
        OpenTransaction(ConnectionString)
    End Sub

    ''' <summary>
    ''' Any failure is written to the console and rethrown as a plain Exception that carries only
    ''' the message text, so the constructor fails and no instance is returned.
    ''' </summary>
    Private Sub OpenTransaction(ByVal ConnectionString As String)
        Try
            Connection = New SqlConnection(ConnectionString)
            Connection.Open()
            Transaction = Connection.BeginTransaction(IsolationLevel.ReadCommitted)
        Catch ex As Exception
            Dim strMensagem = String.Format("Error processing transaction {0}", ex.Message)
            Console.WriteLine(strMensagem)
            Throw New Exception(strMensagem)
        End Try
    End Sub

    Public Function ExecuteDatable(ByVal SelectStatement As String) As DataTable
        ' Only the transaction is passed here, while the scalar and non-query calls also pass the
        ' connection.
        Return SqlHelper.ExecuteDatatable(SelectStatement, Transaction)
    End Function

    Public Function ExecuteScalar(ByVal SqlStatement As String) As Object
        Return SqlHelper.ExecuteScalar(SqlStatement, Connection, Transaction)
    End Function


    Public Function ExecuteNonQuery(ByVal SqlStatement As String) As Integer
        Return SqlHelper.ExecuteNonQuery(SqlStatement, Connection, Transaction, 0)
    End Function

    Public Sub CommitTransaction()
        Try
            ' When the transaction is Nothing, the commit is skipped, but the Finally block still
            ' closes the connection.
            If Transaction IsNot Nothing Then
                Transaction.Commit()
                Transaction.Dispose()
            End If

        Catch ex As Exception
            Dim strMessage As String = String.Format("Error processing transaction {0}", ex.Message)
            Console.WriteLine(strMessage)
            Throw New Exception(strMessage)
        Finally
            ' Runs whether or not Commit throws, so the connection is released on both paths. Each
            ' instance therefore serves a single transaction.
            CloseConnection()
        End Try
    End Sub

    Public Sub RollBackTransaction()
        Try
            If Transaction IsNot Nothing Then
                Transaction.Rollback()
                Transaction.Dispose()
            End If

        Catch ex As Exception
            Dim strMessage As String = String.Format("Error processing transaction {0}", ex.Message)
            Console.WriteLine(strMessage)
            Throw New Exception(strMessage)
        Finally
            CloseConnection()
        End Try
    End Sub

    Private Sub CloseConnection()
        If Connection IsNot Nothing Then
            If Connection.State = ConnectionState.Open Then
                Connection.Close()
                Connection.Dispose()
            End If
        End If
    End Sub


    ''' <summary>
    ''' The disposedValue flag makes repeated calls do nothing. The transaction is disposed only on
    ''' explicit disposal, and disposing a transaction that was never committed rolls it back. The
    ''' connection is closed and disposed either way.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                If (Me.Transaction IsNot Nothing) Then
                    Me.Transaction.Dispose()
                End If
            End If

            If Connection IsNot Nothing AndAlso Connection.State = ConnectionState.Open Then
                Connection.Close()
            End If
            If Connection IsNot Nothing Then
                Connection.Dispose()
            End If
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Me.Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

End Class
End Namespace
