Namespace eBOOK.DataLayer
    ''' <summary>
    ''' The integrator's reads and writes on the documents of a book, by the book's name.
    ''' </summary>
    Public Class CLS_INTEGRATOR

        Public Property ConnectionString As String

        Public Sub New()
            If PROCNASA.GLOBAL.CONFIG IsNot Nothing Then ConnectionString = PROCNASA.GLOBAL.CONFIG.SystemConnectionString
        End Sub

        ''' <summary>
        ''' The document of the book that meets Filter, a T-SQL condition on the book's header table;
        ''' 0 when none does.
        ''' </summary>
        Public Function GetDocumentId(ByVal BookName As String, ByVal Filter As String) As Integer
            Dim Books As New CLS_Conf_Bloq(ConnectionString)
            Return Books.GetNumDocFromFilter(Books.GetBookId(BookName), Filter)
        End Function

        ''' <summary>
        ''' Writes the values of relational fields into the book's documents, in one transaction. Each
        ''' row of dt is one document: its first column names the document's key column (docId) and
        ''' holds its value, the other columns are the fields to set.
        ''' </summary>
        Public Sub SaveRelationalFieldValue(ByVal BookName As String, ByVal dt As DataTable)
            Dim Table = CLS_MAESTRA.GetBookTableNames(ConnectionString, New CLS_Conf_Bloq(ConnectionString).GetBookId(BookName))(0)
            Dim Fields = dt.Columns.Cast(Of DataColumn)().Skip(1).ToList()
            Dim Sql = String.Format("UPDATE {0} SET {1} WHERE {2} = @Key", CLS_SqlData.QuoteName(Table),
                                    String.Join(", ", Fields.Select(Function(Field, i) String.Format("{0} = @f{1}", CLS_SqlData.QuoteName(Field.ColumnName), i))),
                                    CLS_SqlData.QuoteName(dt.Columns(0).ColumnName))
            Using Conn As New SqlConnection(ConnectionString)
                Conn.Open()
                Using Tx = Conn.BeginTransaction()
                    For Each Row As DataRow In dt.Rows
                        Using Cmd As New SqlCommand(Sql, Conn, Tx)
                            Cmd.Parameters.AddWithValue("@Key", Row(0))
                            For i As Integer = 0 To Fields.Count - 1
                                Cmd.Parameters.AddWithValue("@f" & i, Row(Fields(i)))
                            Next
                            Cmd.ExecuteNonQuery()
                        End Using
                    Next
                    Tx.Commit()
                End Using
            End Using
        End Sub

    End Class
End Namespace
