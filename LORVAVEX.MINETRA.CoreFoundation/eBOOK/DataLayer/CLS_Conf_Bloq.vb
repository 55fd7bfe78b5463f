Imports System.Reflection
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBOOK.DataLayer
    ''' <summary>
    ''' Book records in table Conf_Bloq. Each column carries the name of the CLS_BookInfo property it
    ''' holds (the names in CLS_BookInfo.FieldName among them), so rows and objects map by name.
    ''' </summary>
    Public Class CLS_Conf_Bloq

        Private Const Columns As String = "Name,Description,TemplateId,CreateDate,CloseDate,InitialFolio,ActualFolio,Status,LastUser," &
            "LastModification,Report1,Position,isMonthlyBook,Report2,OptionalProcess,OptionalParameters,MandatoryProcess,MandatoryParameters," &
            "IsVirtualBook,IsWorkSpace,IsInternalBook,IsExcelBook,PartialName1,PartialName2,PartialName3,PartialName4,PartialName5," &
            "TaskList1,TaskList2,Folder,HeaderTableName,DetailTableName," &
            CLS_BookInfo.FieldName.IsForModule & "," & CLS_BookInfo.FieldName.ModuleName & "," & CLS_BookInfo.FieldName.IdObjetoObligatorio & "," &
            "projectId,sobrenombre"
        ''' <summary>
        ''' FindBy filters on the Id, Name and TemplateId that are set (not 0 or empty).
        ''' </summary>
        Private Const FindByFilter As String = " WHERE (@Id = 0 OR Id = @Id) AND (@Name = '' OR Name = @Name) AND (@TemplateId = 0 OR TemplateId = @TemplateId)"

        Public Property ConnectionString As String

        Public Sub New(ByVal ConnectionString As String)
            Me.ConnectionString = ConnectionString
        End Sub

        Public Function GetBook(ByVal BookId As Integer) As CLS_BookInfo
            Return ToBooks(CLS_SqlData.GetTable(ConnectionString, "SELECT Id," & Columns & " FROM Conf_Bloq WHERE Id = @Id",
                                                CLS_SqlData.Param("@Id", BookId))).FirstOrDefault()
        End Function

        Public Function GetBook(ByVal BookName As String) As CLS_BookInfo
            Return ToBooks(CLS_SqlData.GetTable(ConnectionString, "SELECT Id," & Columns & " FROM Conf_Bloq WHERE Name = @Name",
                                                CLS_SqlData.Param("@Name", BookName))).FirstOrDefault()
        End Function

        ''' <summary>
        ''' Inserts the book and returns its new Id.
        ''' </summary>
        Public Function Insert(ByVal Book As CLS_BookInfo) As Integer
            Dim Names = Columns.Split(","c)
            Dim Sql = String.Format("INSERT INTO Conf_Bloq ({0}) VALUES (@{1}); SELECT CAST(SCOPE_IDENTITY() AS int)",
                                    Columns, String.Join(",@", Names))
            Return CInt(CLS_SqlData.ExecuteScalar(ConnectionString, Sql, ToParameters(Book)))
        End Function

        ''' <summary>
        ''' Writes every column of the book with its Id; returns the rows changed.
        ''' </summary>
        Public Function Update(ByVal Book As CLS_BookInfo) As Integer
            Dim Sets = Columns.Split(","c).Select(Function(Name) Name & " = @" & Name)
            Dim Parameters = ToParameters(Book).ToList()
            Parameters.Add(CLS_SqlData.Param("@Id", Book.Id))
            Return CLS_SqlData.ExecuteNonQuery(ConnectionString, "UPDATE Conf_Bloq SET " & String.Join(", ", Sets) & " WHERE Id = @Id", Parameters.ToArray())
        End Function

        ''' <summary>
        ''' The book stays in the table, marked Inactive; returns the rows changed.
        ''' </summary>
        Public Function DeleteLogic(ByVal BookId As Integer) As Integer
            Return CLS_SqlData.ExecuteNonQuery(ConnectionString, "UPDATE Conf_Bloq SET Status = @Status WHERE Id = @Id",
                                               CLS_SqlData.Param("@Status", CInt(CLS_BookInfo.eStatus.Inactive)), CLS_SqlData.Param("@Id", BookId))
        End Function

        ''' <summary>
        ''' 0 when no book has this name.
        ''' </summary>
        Public Function GetBookId(ByVal BookName As String) As Integer
            Dim Id = CLS_SqlData.ExecuteScalar(ConnectionString, "SELECT Id FROM Conf_Bloq WHERE Name = @Name", CLS_SqlData.Param("@Name", BookName))
            Return If(Id Is Nothing, 0, CInt(Id))
        End Function

        ''' <summary>
        ''' The books matching the filter with only Id, Name and Description read.
        ''' </summary>
        Public Function SimpleHelp_FindBy(ByVal Book As CLS_BookInfo) As List(Of CLS_BookInfo)
            Return ToBooks(CLS_SqlData.GetTable(ConnectionString, "SELECT Id, Name, Description FROM Conf_Bloq" & FindByFilter & " ORDER BY Name", FindByParameters(Book)))
        End Function

        Public Function FindBy(ByVal Book As CLS_BookInfo) As List(Of CLS_BookInfo)
            Return ToBooks(CLS_SqlData.GetTable(ConnectionString, "SELECT Id," & Columns & " FROM Conf_Bloq" & FindByFilter & " ORDER BY Name", FindByParameters(Book)))
        End Function

        Public Function GetBookSimpleReport() As DataTable
            Return CLS_SqlData.GetTable(ConnectionString, "SELECT Id, Name, Description, TemplateId, CreateDate, LastUser, LastModification FROM Conf_Bloq WHERE Status = @Status ORDER BY Name",
                                        CLS_SqlData.Param("@Status", CInt(CLS_BookInfo.eStatus.Active)))
        End Function

        ''' <summary>
        ''' Active books (Id, Name, Description) of the database given, or of this one's when it is empty.
        ''' </summary>
        Public Function GetSimpleHelpTable(ByVal ConnectionString As String) As DataTable
            Return CLS_SqlData.GetTable(If(String.IsNullOrEmpty(ConnectionString), Me.ConnectionString, ConnectionString),
                                        "SELECT Id, Name, Description FROM Conf_Bloq WHERE Status = @Status ORDER BY Name",
                                        CLS_SqlData.Param("@Status", CInt(CLS_BookInfo.eStatus.Active)))
        End Function

        ''' <summary>
        ''' Active books built from the template.
        ''' </summary>
        Public Function GetSimpleHelpTable(ByVal TemplateId As Integer) As DataTable
            Return CLS_SqlData.GetTable(ConnectionString, "SELECT Id, Name, Description FROM Conf_Bloq WHERE Status = @Status AND TemplateId = @TemplateId ORDER BY Name",
                                        CLS_SqlData.Param("@Status", CInt(CLS_BookInfo.eStatus.Active)), CLS_SqlData.Param("@TemplateId", TemplateId))
        End Function

        ''' <summary>
        ''' The first document (lowest docId) of the book's header table that meets FilterString, a
        ''' T-SQL condition written by the caller; 0 when none does.
        ''' </summary>
        Public Function GetNumDocFromFilter(ByVal BookId As Integer, ByVal FilterString As String) As Integer
            Dim Tables = CLS_MAESTRA.GetBookTableNames(ConnectionString, BookId)
            Dim DocId = CLS_SqlData.ExecuteScalar(ConnectionString, String.Format("SELECT TOP 1 docId FROM {0} WHERE {1} ORDER BY docId",
                                                                                  CLS_SqlData.QuoteName(Tables(0)), FilterString))
            Return If(DocId Is Nothing OrElse IsDBNull(DocId), 0, CInt(DocId))
        End Function

        Private Shared Function FindByParameters(ByVal Book As CLS_BookInfo) As SqlParameter()
            Return {CLS_SqlData.Param("@Id", Book.Id), CLS_SqlData.Param("@Name", If(Book.Name, String.Empty)), CLS_SqlData.Param("@TemplateId", Book.TemplateId)}
        End Function

        Private Shared Function ToParameters(ByVal Book As CLS_BookInfo) As SqlParameter()
            Return Columns.Split(","c).Select(
                Function(Name)
                    Dim Value = GetType(CLS_BookInfo).GetProperty(Name).GetValue(Book)
                    If TypeOf Value Is [Enum] Then Value = CInt(Value)
                    Return CLS_SqlData.Param("@" & Name, Value)
                End Function).ToArray()
        End Function

        ''' <summary>
        ''' One book per row, from the columns the row has; NULL leaves the property's default.
        ''' </summary>
        Private Shared Function ToBooks(ByVal Table As DataTable) As List(Of CLS_BookInfo)
            Dim Books As New List(Of CLS_BookInfo)
            For Each Row As DataRow In Table.Rows
                Dim Book As New CLS_BookInfo
                For Each Column As DataColumn In Table.Columns
                    If IsDBNull(Row(Column)) Then Continue For
                    Dim Prop As PropertyInfo = GetType(CLS_BookInfo).GetProperty(Column.ColumnName)
                    Prop.SetValue(Book, If(Prop.PropertyType.IsEnum, [Enum].ToObject(Prop.PropertyType, Row(Column)), Row(Column)))
                Next
                Books.Add(Book)
            Next
            Return Books
        End Function

    End Class
End Namespace
