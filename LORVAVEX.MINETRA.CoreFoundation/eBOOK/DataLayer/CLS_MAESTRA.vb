Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBOOK.DataLayer
    ''' <summary>
    ''' A book's data tables: the header table (the fixed fields of CLS_Book.GetFixedFields("Maestra")
    ''' and the template's section "E" fields) and the detail table (docId, the header document it
    ''' belongs to, and the template's section "D" fields). A book that names no table uses
    ''' BookData_Enc_{Id} and BookData_Det_{Id}.
    ''' </summary>
    Public Class CLS_MAESTRA

        Public Property ConnectionString As String

        ''' <summary>
        ''' Creates the header table, or adds to an existing one the columns it lacks. 0 when done,
        ''' -1 when it failed.
        ''' </summary>
        Public Function CreateTabEnc(ByVal TableName As String, ByVal TemplateId As Integer) As Integer
            Return CreateTab(TableName, HeaderFixedFields(), TemplateId, "E"c)
        End Function

        ''' <summary>
        ''' As CreateTabEnc, for the detail table.
        ''' </summary>
        Public Function CreateTabDet(ByVal TableName As String, ByVal TemplateId As Integer) As Integer
            Return CreateTab(TableName, DetailFixedFields(), TemplateId, "D"c)
        End Function

        ''' <summary>
        ''' The book's header and detail tables with their fixed fields only.
        ''' </summary>
        Public Function CreateBookTablesOnlyFixedFields(ByVal BookId As Integer) As Boolean
            Dim Tables = GetBookTableNames(ConnectionString, BookId)
            Return CreateTab(Tables(0), HeaderFixedFields(), 0, "E"c) >= 0 AndAlso CreateTab(Tables(1), DetailFixedFields(), 0, "D"c) >= 0
        End Function

        ''' <summary>
        ''' The book whose header or detail table has this name; 0 when none.
        ''' </summary>
        Public Function GetBookIdbyTableName(ByVal TableName As String) As Integer
            Dim Id = CLS_SqlData.ExecuteScalar(ConnectionString, "SELECT Id FROM Conf_Bloq WHERE @Table IN (" & HeaderName & ", " & DetailName & ")",
                                               CLS_SqlData.Param("@Table", TableName))
            Return If(Id Is Nothing, 0, CInt(Id))
        End Function

        Private Const HeaderName As String = "COALESCE(NULLIF(HeaderTableName, ''), 'BookData_Enc_' + CAST(Id AS varchar(10)))"
        Private Const DetailName As String = "COALESCE(NULLIF(DetailTableName, ''), 'BookData_Det_' + CAST(Id AS varchar(10)))"

        ''' <summary>
        ''' The header and detail table names of a book.
        ''' </summary>
        Friend Shared Function GetBookTableNames(ByVal ConnectionString As String, ByVal BookId As Integer) As String()
            Dim Row = CLS_SqlData.GetTable(ConnectionString, "SELECT " & HeaderName & ", " & DetailName & " FROM Conf_Bloq WHERE Id = @Id",
                                           CLS_SqlData.Param("@Id", BookId)).Rows(0)
            Return {CStr(Row(0)), CStr(Row(1))}
        End Function

        Private Shared Function HeaderFixedFields() As CLS_Template_Field_Collection
            Return New BusinessLayer.CLS_Book().GetFixedFields("Maestra")
        End Function

        Private Shared Function DetailFixedFields() As CLS_Template_Field_Collection
            Return New CLS_Template_Field_Collection From {New CLS_Template_Fields With {.FieldName = "docId", .FieldType = "System.Int32", .SectionType = "D"c}}
        End Function

        Private Function CreateTab(ByVal TableName As String, ByVal FixedFields As CLS_Template_Field_Collection, ByVal TemplateId As Integer, ByVal Section As Char) As Integer
            Try
                Dim Fields As New List(Of CLS_Template_Fields)(FixedFields)
                If TemplateId > 0 Then
                    Fields.AddRange(New CLS_TemplateDAL With {.ConnectionString = ConnectionString}.GetFields(TemplateId).Where(Function(F) F.SectionType = Section))
                End If
                Dim Existing = CLS_SqlData.GetTable(ConnectionString, "SELECT COLUMN_NAME FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = @Table",
                                                    CLS_SqlData.Param("@Table", TableName)).Rows.Cast(Of DataRow).Select(Function(R) CStr(R(0))).ToList()
                Dim Missing = Fields.Where(Function(F) Not Existing.Contains(F.FieldName, StringComparer.OrdinalIgnoreCase)).
                                     Select(Function(F) CLS_SqlData.QuoteName(F.FieldName) & " " & SqlType(F)).ToList()
                If Existing.Count = 0 Then
                    CLS_SqlData.ExecuteNonQuery(ConnectionString, String.Format("CREATE TABLE {0} ({1})", CLS_SqlData.QuoteName(TableName), String.Join(", ", Missing)))
                ElseIf Missing.Count > 0 Then
                    CLS_SqlData.ExecuteNonQuery(ConnectionString, String.Format("ALTER TABLE {0} ADD {1}", CLS_SqlData.QuoteName(TableName), String.Join(", ", Missing)))
                End If
                Return 0
            Catch ex As Exception
                Console.WriteLine(String.Format("CLS_MAESTRA.CreateTab.Error: {0}", ex.Message))
                Return -1
            End Try
        End Function

        ''' <summary>
        ''' The column type for a field type (FieldType reads upper-cased); text of Length characters
        ''' otherwise, nvarchar(max) past 4000.
        ''' </summary>
        Private Shared Function SqlType(ByVal Field As CLS_Template_Fields) As String
            Select Case Field.FieldType
                Case "SYSTEM.INT32" : Return "int"
                Case "SYSTEM.DATETIME", "TBSMINETRADATETYPE" : Return "datetime"
                Case "SYSTEM.XML.XMLDOCUMENT" : Return "xml"
                Case Else : Return If(Field.Length > 4000, "nvarchar(max)", String.Format("nvarchar({0})", Field.Length))
            End Select
        End Function

    End Class
End Namespace
