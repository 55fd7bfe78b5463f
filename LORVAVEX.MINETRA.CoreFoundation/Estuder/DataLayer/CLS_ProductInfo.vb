Namespace Estuder.DataLayer
    ''' <summary>
    ''' The installed version, table ProductInfo (Schema.sql); its first row is the main one.
    ''' </summary>
    Public Class CLS_ProductInfo

        Public Property ConnectionString As String

        ''' <summary>
        ''' The main row, or Nothing when the table is empty.
        ''' </summary>
        Public Function GetEntityObject() As EntityObjects.CLS_ProductInfo
            Dim Table = CLS_SqlData.GetTable(ConnectionString, "SELECT TOP 1 Id, EstuderVersion FROM ProductInfo ORDER BY Id;", New Dictionary(Of String, Object))
            If Table.Rows.Count = 0 Then Return Nothing
            Return New EntityObjects.CLS_ProductInfo() With {
                .Id = Table.Rows(0)(EntityObjects.CLS_ProductInfo.Field_Id),
                .EstuderVersion = CLS_SqlData.Value(Table.Rows(0), EntityObjects.CLS_ProductInfo.Field_EstuderVersion)}
        End Function

        ''' <summary>
        ''' Returns the new Id.
        ''' </summary>
        Public Function Insert(Info As EntityObjects.CLS_ProductInfo) As Integer
            Return CLS_SqlData.ExecuteScalar(ConnectionString, "INSERT INTO ProductInfo (EstuderVersion) VALUES (@EstuderVersion); SELECT CAST(SCOPE_IDENTITY() AS int);",
                                             New Dictionary(Of String, Object) From {{"EstuderVersion", Info.EstuderVersion}})
        End Function

        ''' <summary>
        ''' Returns the number of rows written.
        ''' </summary>
        Public Function Update(Info As EntityObjects.CLS_ProductInfo) As Integer
            Return CLS_SqlData.ExecuteNonQuery(ConnectionString, "UPDATE ProductInfo SET EstuderVersion = @EstuderVersion WHERE Id = @Id;",
                                               New Dictionary(Of String, Object) From {{"Id", Info.Id}, {"EstuderVersion", Info.EstuderVersion}})
        End Function

    End Class
End Namespace
