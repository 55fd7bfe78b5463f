Namespace eBOOK.DataLayer
    ''' <summary>
    ''' dBASE tables (.dbf) read over OLE DB: the folder is the database, each file a table.
    ''' </summary>
    Public NotInheritable Class CLS_DBFQUERY

        ''' <summary>
        ''' Every row of the table TableName (file TableName.dbf) in the folder Path; Nothing when the
        ''' query fails (OledbHelper reports it).
        ''' </summary>
        Public Shared Function QueryDBF(ByVal TableName As String, ByVal Path As String) As DataTable
            Dim Builder As New OleDb.OleDbConnectionStringBuilder With {.Provider = Common.DataLayer.DataAccess.MSAccess.Provider, .DataSource = Path}
            Builder("Extended Properties") = "dBASE IV"
            Return PROCNASA.DataAccess.OledbHelper.ExecutaDatatable_(Builder.ConnectionString, "SELECT * FROM " & CLS_SqlData.QuoteName(TableName))
        End Function

    End Class
End Namespace
