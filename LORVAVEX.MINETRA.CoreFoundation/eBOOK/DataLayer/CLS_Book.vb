Namespace eBOOK.DataLayer
    ''' <summary>
    ''' Document numbers of a book, read from its header table on the system database
    ''' (GLOBAL.CONFIG.SystemConnectionString).
    ''' </summary>
    Public NotInheritable Class CLS_Book

        Private Shared ReadOnly Property ConnectionString As String
            Get
                If PROCNASA.[GLOBAL].CONFIG Is Nothing Then Return Nothing
                Return PROCNASA.[GLOBAL].CONFIG.SystemConnectionString
            End Get
        End Property

        ''' <summary>
        ''' The highest docId in the book's header table; 0 when it holds no document.
        ''' </summary>
        Public Shared Function GetLastAssignedDocumentNumber(ByVal BookId As Integer) As Integer
            Dim Tables = CLS_MAESTRA.GetBookTableNames(ConnectionString, BookId)
            Return CInt(CLS_SqlData.ExecuteScalar(ConnectionString, "SELECT ISNULL(MAX(docId), 0) FROM " & CLS_SqlData.QuoteName(Tables(0))))
        End Function

        Public Shared Function GetLastAssignedDocumentNumber(ByVal BookName As String) As Integer
            Return GetLastAssignedDocumentNumber(New CLS_Conf_Bloq(ConnectionString).GetBookId(BookName))
        End Function

        Public Shared Function DocumentExistsInBook(ByVal BookId As Integer, ByVal DocumentId As Integer) As Boolean
            Dim Tables = CLS_MAESTRA.GetBookTableNames(ConnectionString, BookId)
            Return CInt(CLS_SqlData.ExecuteScalar(ConnectionString, "SELECT COUNT(*) FROM " & CLS_SqlData.QuoteName(Tables(0)) & " WHERE docId = @docId",
                                                  CLS_SqlData.Param("@docId", DocumentId))) > 0
        End Function

    End Class
End Namespace
