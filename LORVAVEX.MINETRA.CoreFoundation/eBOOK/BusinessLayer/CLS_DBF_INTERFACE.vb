' Wraps the DBF query so callers get a DataTable for a table name and path, or Nothing when either
' argument is null or blank or the query throws.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer

Namespace eBook.BusinessLayer
Public Class CLS_DBF_INTERFACE
    Public Shared Function getDBFTable(ByVal TableName As String, ByVal Path As String) As DataTable
        Try
            If TableName IsNot Nothing AndAlso Not TableName.Trim = String.Empty AndAlso Path IsNot Nothing AndAlso Not Path.Trim = String.Empty Then
                Return CLS_DBFQUERY.QueryDBF(TableName, Path)
            Else
                Return Nothing
            End If
        Catch ex As Exception
            ' Errors are only written to the console, so callers cannot tell a failed query from
            ' blank input.
            Console.WriteLine(stLANGS(87) & ex.TargetSite.Name & stLANGS(88) & ex.Message)
            Return Nothing
        End Try
    End Function
End Class
End Namespace
