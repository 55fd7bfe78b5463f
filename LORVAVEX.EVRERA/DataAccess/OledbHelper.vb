' Shared helpers that run OLE DB SQL text and report errors in a message box instead of throwing.
' Each operation has two overloads. The string overload opens a new OleDbConnection, delegates to
' the connection overload, and disposes the connection in Finally. The connection overload expects
' an already open connection that stays owned by the caller. On failure the datatable and scalar
' methods return Nothing, and the non-query methods return -1.
Imports System.Data.OleDb

Namespace DataAccess
Public Class OledbHelper
    ' retorna um datatable
    Public Shared Function ExecutaDatatable_(ByVal strconn As String, ByVal sql As String) As DataTable
        Dim retorno As DataTable = Nothing
        Dim cn As New OleDbConnection(strconn)

        Try
            cn.Open()
            ' If Open fails, the inner overload is never called, and the error is shown here
            ' before Nothing is returned.
            retorno = ExecutaDatatable_(cn, sql)
        Catch ex As Exception
            MessageBox.Show("Erro ao executar sql: " & ex.Message)
        Finally
            cn.Dispose()
        End Try

        Return retorno
    End Function

    Public Shared Function ExecutaDatatable_(ByVal cn As OleDbConnection, ByVal sql As String) As DataTable
        Dim retorno As DataTable = Nothing

        Dim dt As New DataTable

        Try

            Dim da As OleDbDataAdapter = New OleDbDataAdapter(sql, cn)
            da.Fill(dt)

            ' retorno is set only after Fill succeeds, so a failed query returns Nothing rather
            ' than a partly filled table.
            retorno = dt

        Catch ex As Exception
            MessageBox.Show(String.Format("Erro ao executar sql: {0}", ex.Message))
        End Try

        Return retorno

    End Function

    ' retorna numero de linhas afetadas para instrucao de insert, update ou delete
    ' retorna -1 em caso de erro
    Public Shared Function ExecutaNoQuery_(ByVal strconn As String, ByVal sql As String) As Integer
        Dim retorno As Integer
        Dim cn As New OleDbConnection(strconn)
        Try
            cn.Open()
            ' The inner overload catches its own errors, so this Catch mainly sees failures from
            ' Open. Each failure shows exactly one message box.
            retorno = ExecutaNoQuery_(cn, sql)
        Catch ex As Exception
            MessageBox.Show("Erro ao executar sql: " & ex.Message)
            retorno = -1
        Finally
            cn.Dispose()
        End Try

        Return retorno
    End Function

    ' retorna numero de linhas afetadas para instrucao de insert, update ou delete
    ' retorna -1 em caso de erro
    Public Shared Function ExecutaNoQuery_(ByVal cn As OleDbConnection, ByVal sql As String) As Integer
        Dim retorno As Integer
        Dim exeSql As OleDbCommand = New OleDbCommand()
        Try
            exeSql.Connection = cn
            exeSql.CommandText = sql

            retorno = exeSql.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Erro ao executar sql: " & ex.Message)
            ' ExecuteNonQuery itself returns -1 for statements other than insert, update or
            ' delete, so callers get the same value in both cases.
            retorno = -1
        End Try

        Return retorno

    End Function

    ' retorna o valor da primeira coluna e primeira linha
    Public Shared Function ExecutaScalar_(ByVal strconn As String, ByVal sql As String) As Object
        Dim retorno = Nothing
        Dim cn As New OleDbConnection(strconn)
        Try
            cn.Open()
            retorno = ExecutaScalar_(cn, sql)
        Catch ex As Exception
            MessageBox.Show("Erro ao executar sql: " & ex.Message)

        Finally
            cn.Dispose()
        End Try

        Return retorno
    End Function


    ' retorna o valor da primeira coluna e primeira linha
    Public Shared Function ExecutaScalar_(ByVal cn As OleDbConnection, ByVal sql As String) As Object
        Dim retorno = Nothing
        Try
            ' An empty result also yields Nothing, so Nothing alone does not tell an empty result
            ' apart from a failure already shown in the message box.
            retorno = New OleDbCommand(sql, cn).ExecuteScalar()
        Catch ex As Exception
            MessageBox.Show("Erro ao executar sql: " & ex.Message)
        End Try

        Return retorno
    End Function
End Class
End Namespace
