' Business layer for books. It reads, saves and looks up book records through a CLS_Conf_Bloq data
' object. It also builds a new book end to end: it verifies the template, saves the record,
' creates the header and detail tables and runs any matching default-book helper. Each instance
' owns one connection string, taken from the global configuration at construction and pushed to
' the data object whenever it is reassigned; helper objects created along the way are given the
' same string. Most methods that catch errors write a prefixed message to the console and rethrow
' a plain Exception carrying only that message. Books that live in another project's database are
' resolved by switching to that project's connection string.
Imports System.Reflection
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBOOK.BusinessLayer
    Public Class CLS_Book

        ''' <summary>
        ''' The data-access object that every instance-level lookup and save goes through; it is
        ''' created once in the constructor and kept on the same connection string by the property
        ''' setter.
        ''' </summary>
        Private _Data As CLS_Conf_Bloq
        Private _ConnectionString As String

        ''' <summary>
        ''' Without a global configuration the connection string stays Nothing, but the data object
        ''' is still created with it. An object initializer such as With {.ConnectionString = ...}
        ''' runs after this constructor, so its value replaces the configured one both here and in
        ''' _Data.
        ''' </summary>
        Public Sub New()
            If Not PROCNASA.GLOBAL.CONFIG Is Nothing Then
                _ConnectionString = PROCNASA.GLOBAL.CONFIG.SystemConnectionString
            End If
            _Data = New CLS_Conf_Bloq(_ConnectionString)
        End Sub

        Public Property ConnectionString() As String
            Get
                Return _ConnectionString
            End Get
            Set(ByVal value As String)
                _ConnectionString = value
                ' Forwarding keeps _Data on the same database as the helper objects that read
                ' _ConnectionString directly; without it, GetBook, Save and the other _Data calls
                ' would keep using the string from construction.
                If Not _Data Is Nothing Then _Data.ConnectionString = _ConnectionString
            End Set
        End Property

        Public Function GetBook(ByVal BookId As Integer) As CLS_BookInfo
            Return _Data.GetBook(BookId)
        End Function

        Public Function GetBook(ByVal BookName As String) As CLS_BookInfo
            Return _Data.GetBook(BookName)
        End Function

        ''' <summary>
        ''' Id 0 marks a new book: the key returned by Insert is written back onto the object, so
        ''' later steps such as CreateNormalBookTables see it. Any other Id, including a negative
        ''' one, is treated as an update. The return value is BookInfo.Id after the write.
        ''' </summary>
        Public Function Save(ByVal BookInfo As CLS_BookInfo) As Integer
            Try
                If Not BookInfo Is Nothing Then
                    If BookInfo.Id = 0 Then
                        BookInfo.Id = _Data.Insert(BookInfo)
                    Else
                        _Data.Update(BookInfo)
                    End If
                    Return BookInfo.Id
                Else
                    ' This is thrown inside the Try, so it is caught below and rewrapped; the
                    ' caller receives "CLS_BookInfo.Save.Error: A Book Object is necessary to save
                    ' it".
                    Throw New Exception("A Book Object is necessary to save it")
                End If
            Catch ex As Exception
                Dim ExMessage = String.Format("CLS_BookInfo.Save.Error: {0}", ex.Message)
                Console.WriteLine(ExMessage)
                Throw New Exception(ExMessage)
            End Try
        End Function

        Public Function DeleteLogic(ByVal BookId As Integer) As Integer
            Return _Data.DeleteLogic(BookId)
        End Function

        Public Function GetRelatedFileName(ByVal BookId As Integer) As String
            Try
                ' Attachments are tied to a book by the pair ProgramSec "CLS_Book" and IdSec equal
                ' to the book Id.
                Dim Attachments As New CLS_FileAttach With {.ConnectionString = Me.ConnectionString}
                Dim Filter As New CLS_FileAttachInfo
                Filter.ProgramSec = "CLS_Book"
                Filter.IdSec = BookId
                Dim Files = Attachments.SimpleHelpFindBy(Filter)
                If Not Files Is Nothing Then
                    If Files.Count > 0 Then
                        ' Only the first match counts, and only its file-name part is returned,
                        ' e.g. "C:\docs\manual.pdf" becomes "manual.pdf"; with no match the method
                        ' falls through to an empty string.
                        Return IO.Path.GetFileName(Files(0).FileName)
                    End If
                End If
                Return String.Empty
            Catch ex As Exception
                Dim ExMessage = String.Format("CLS_Book.GetRelatedFileName.Error: {0}", ex.Message)
                Console.WriteLine(ExMessage)
                Throw New Exception(ExMessage)
            End Try
        End Function

        Public Function GetBookType(ByVal BookInfo As CLS_BookInfo) As String
            Try
                ' The flags are checked in turn and later ones overwrite earlier ones, so their
                ' order is the precedence. A book flagged both IsExcelBook and IsVirtualBook
                ' reports "View - Virtual", and IsForModule beats every other flag. With no flag
                ' set the result stays "Simple".
                Dim BookType As String = "Simple"
                With BookInfo
                    If .IsExcelBook Then BookType = "Simple - Excel"
                    If .IsInternalBook Then BookType = "Simple - Maestra/Detail"
                    If .IsWorkSpace Then BookType = "Espacio de Trabajo"
                    If .IsVirtualBook Then BookType = "View - Virtual"
                    If .isMonthlyBook Then BookType = "View - Mensual"
                    If .IsForModule Then BookType = "Modulo"
                End With
                Return BookType
            Catch ex As Exception
                Console.WriteLine("CLS_Book.GetBookType.Error " & ex.TargetSite.Name & "=>" & ex.Message)
                ' Unlike most methods here, failures (including a Nothing BookInfo) are not
                ' rethrown; the caller just gets an empty string.
                Return String.Empty
            End Try
        End Function

        ''' <summary>
        ''' Requires a saved book (Id &gt; 0), so Save must run first. The detail table is attempted
        ''' only when header creation returns zero or more, and the method returns the detail-table
        ''' result.
        ''' </summary>
        Public Function CreateNormalBookTables(ByVal BookInfo As CLS_BookInfo) As Integer
            Try
                If Not BookInfo Is Nothing Then
                    If BookInfo.Id > 0 Then
                        ' Explicit table names win; otherwise the names derive from the Id, e.g.
                        ' Id 42 gives BookData_Enc_42 and BookData_Det_42. Both tables are built
                        ' from the book's TemplateId.
                        Dim MaestraTableName As String = IIf(Not String.IsNullOrEmpty(BookInfo.HeaderTableName), BookInfo.HeaderTableName, String.Format("BookData_Enc_{0}", BookInfo.Id))
                        Dim DetailTableName As String = IIf(Not String.IsNullOrEmpty(BookInfo.DetailTableName), BookInfo.DetailTableName, String.Format("BookData_Det_{0}", BookInfo.Id))
                        Dim Data As New CLS_MAESTRA With {.ConnectionString = Me._ConnectionString}
                        Dim InfoReturn = Data.CreateTabEnc(MaestraTableName, BookInfo.TemplateId)
                        If InfoReturn >= 0 Then
                            InfoReturn = Data.CreateTabDet(DetailTableName, BookInfo.TemplateId)
                            If InfoReturn < 0 Then Throw New Exception("La tabla Detalle del Libro no pudo ser creada")
                        Else
                            Throw New Exception("La tabla Maestra del Libro no pudo ser creada")
                        End If
                        Return InfoReturn
                    Else
                        Throw New Exception("El Id del Libro no es válido")
                    End If
                Else
                    Throw New Exception("El Datos del Libro especificado es Invalido")
                End If
            Catch ex As Exception
                Dim ExMessage = String.Format("CLS_Book.CreateNormalBookTables.Error: {0}", ex.Message)
                Console.WriteLine(ExMessage)
                Throw New Exception(ExMessage)
            End Try
        End Function

        Public Function CreateBookTablesOnlyFixedFields(ByVal BookId As Integer) As Boolean
            Return New CLS_MAESTRA With {.ConnectionString = Me._ConnectionString}.CreateBookTablesOnlyFixedFields(BookId)
        End Function

        ''' <summary>
        ''' These overloads call shared data-layer methods and pass no connection string, so this
        ''' instance's ConnectionString does not reach them here.
        ''' </summary>
        Public Function GetLastAssignedDocumentNumber(ByVal BookId As Integer) As Integer
            Return DataLayer.CLS_Book.GetLastAssignedDocumentNumber(BookId)
        End Function

        Public Function GetLastAssignedDocumentNumber(ByVal BookName As String) As Integer
            Return DataLayer.CLS_Book.GetLastAssignedDocumentNumber(BookName)
        End Function

        Public Function ChkifBookExists(BookName As String) As Boolean
            ' A book counts as existing only when the lookup by name yields an Id greater than
            ' zero.
            Return _Data.GetBookId(BookName) > 0
        End Function

        Public Function GetBookName(ByVal BookId As Integer) As String
            Dim BookName As String = String.Empty
            Try
                Dim Filter As New CLS_BookInfo
                Dim Books As List(Of CLS_BookInfo)
                Filter.Id = BookId
                Books = _Data.SimpleHelp_FindBy(Filter)
                If Not Books Is Nothing Then
                    ' A first result whose Id is zero or less is treated as not found, so the name
                    ' stays empty.
                    If Books.Count > 0 AndAlso Books(0).Id > 0 Then
                        BookName = Books(0).Name
                    End If
                End If
            Catch ex As Exception
                Dim ExMessage = String.Format("eBook.GetFields.Error: {0}", ex.Message)
                Console.WriteLine(ExMessage)
                Throw New Exception(ExMessage)
            End Try
            Return BookName
        End Function

        ''' <summary>
        ''' Only the exact, case-sensitive value "Maestra" produces fields; any other value,
        ''' including Nothing, returns Nothing. The nine fields built below are fixed header
        ''' columns, all marked with section type 'E'.
        ''' </summary>
        Public Function GetFixedFields(Tiposec As String) As CLS_Template_Field_Collection
            Dim Fields As CLS_Template_Field_Collection = Nothing
            Try
                If Tiposec = "Maestra" Then
                    Fields = New CLS_Template_Field_Collection
                    Dim OFld As New CLS_Template_Fields
                    OFld.Description = "Nombre/Numero del Libro"
                    OFld.FieldName = "BookId"
                    OFld.FieldType = "System.String"
                    OFld.SectionType = "E"c
                    Fields.Add(OFld)

                    OFld = New CLS_Template_Fields
                    OFld.Description = "Id del Documento"
                    OFld.FieldName = "docId"
                    OFld.FieldType = "System.Int32"
                    OFld.SectionType = "E"c
                    Fields.Add(OFld)

                    OFld = New CLS_Template_Fields
                    OFld.Description = "Id del Documento Relacionado"
                    OFld.FieldName = "DocIdRelated"
                    OFld.FieldType = "System.Int32"
                    OFld.SectionType = "E"c
                    Fields.Add(OFld)

                    OFld = New CLS_Template_Fields
                    OFld.Description = "Fecha de Creacion"
                    OFld.FieldName = "DocDate"
                    OFld.FieldType = "System.DateTime"
                    OFld.SectionType = "E"c
                    Fields.Add(OFld)

                    OFld = New CLS_Template_Fields
                    OFld.Description = "Fecha de Ultima Actualizacion"
                    OFld.FieldName = "LastUpdate"
                    OFld.FieldType = "System.DateTime"
                    OFld.SectionType = "E"c
                    Fields.Add(OFld)

                    OFld = New CLS_Template_Fields
                    OFld.Description = "Usuario que creo el Documento"
                    OFld.FieldName = "UserId"
                    OFld.FieldType = "System.String"
                    OFld.SectionType = "E"c
                    Fields.Add(OFld)

                    OFld = New CLS_Template_Fields
                    OFld.Description = "Usuario que actualizo el Documento"
                    OFld.FieldName = "UserUpd"
                    OFld.FieldType = "System.String"
                    OFld.SectionType = "E"c
                    Fields.Add(OFld)

                    OFld = New CLS_Template_Fields
                    OFld.Description = "Proceso que creo el Documento"
                    OFld.FieldName = "LoteId"
                    OFld.FieldType = "System.String"
                    OFld.SectionType = "E"c
                    Fields.Add(OFld)

                    OFld = New CLS_Template_Fields
                    OFld.Description = "Proceso que Actualizo el Documento"
                    OFld.FieldName = "LoteUpd"
                    OFld.FieldType = "System.String"
                    OFld.SectionType = "E"c
                    Fields.Add(OFld)
                End If
                Return Fields
            Catch ex As Exception
                Dim ExMessage = String.Format("VerifyTemplate.Error: {0}", ex.Message)
                Console.WriteLine(ExMessage)
                Throw New Exception(ExMessage)
            End Try
        End Function

        Public Function SimpleHelp_FindBy(ByVal Book As CLS_BookInfo) As List(Of CLS_BookInfo)
            Return _Data.SimpleHelp_FindBy(Book)
        End Function

        Public Function FindBy(ByVal Book As CLS_BookInfo) As List(Of CLS_BookInfo)
            Return _Data.FindBy(Book)
        End Function

        ''' <summary>
        ''' Looks the book up by the name of one of its tables through CLS_MAESTRA, whereas GetId
        ''' searches by book name through _Data.
        ''' </summary>
        Public Function GetBookId(ByVal TableName As String) As Integer
            Return New CLS_MAESTRA With {.ConnectionString = Me._ConnectionString}.GetBookIdbyTableName(TableName)
        End Function

        Public Function GetId(ByVal BookName As String) As Integer
            Return _Data.GetBookId(BookName)
        End Function

        Public Function GetBookSimpleReport() As DataTable
            Return _Data.GetBookSimpleReport()
        End Function

        Public Function GetSimpleHelpTable() As DataTable
            Return _Data.GetSimpleHelpTable(String.Empty)
        End Function

        Public Function GetSimpleHelpTable(ByVal ConnectionString As String) As DataTable
            Return _Data.GetSimpleHelpTable(ConnectionString)
        End Function

        Public Function GetSimpleHelpTable(ByVal TemplateId As Integer) As DataTable
            Return _Data.GetSimpleHelpTable(TemplateId)
        End Function

        ''' <summary>
        ''' Requires a non-blank book name and a template with at least one field; otherwise it
        ''' throws. A book found by name is refreshed and its Id is returned with BookCreated False.
        ''' A missing book is built through CreateBook and BookCreated is True.
        ''' </summary>
        Public Function VerifyBookStruct(ByVal Book As CLS_BookInfo, ByVal Template As CLS_Template, ByRef BookCreated As Boolean) As Integer
            Try
                BookCreated = False
                If Not Book Is Nothing AndAlso Book.Name.Trim <> String.Empty AndAlso
                            Not Template Is Nothing AndAlso Not Template.Fields Is Nothing AndAlso Template.Fields.Count > 0 Then
                    Dim BookId As Integer = _Data.GetBookId(Book.Name)
                    If BookId > 0 Then
                        Dim PreSavedBook As CLS_BookInfo
                        BookCreated = False

                        ''Validamos que datos del Libro se puedan Actualizar
                        PreSavedBook = _Data.GetBook(BookId)
                        ' Only these three values are taken from the incoming Book; every other
                        ' property of the existing book is kept exactly as loaded.
                        PreSavedBook.ModuleName = Book.ModuleName
                        PreSavedBook.MandatoryProcess = Book.MandatoryProcess
                        PreSavedBook.MandatoryParameters = Book.MandatoryParameters
                        Try
                            ' This save goes through a new instance on this instance's
                            ' ConnectionString. Its failures are swallowed so verification still
                            ' continues.
                            Dim Books As New CLS_Book With {.ConnectionString = _ConnectionString}
                            Books.Save(PreSavedBook)
                        Catch ex As Exception
                            'Silent Point
                        End Try
                        ' Uses the stored book's TemplateId, not the incoming one; a stored book
                        ' without a template skips template verification.
                        If PreSavedBook.TemplateId > 0 Then
                            Template.VerifyTemplateStruct(_ConnectionString, False, True)
                        End If
                        Return BookId
                    Else
                        ' This is set before CreateBook runs, so the caller's variable already
                        ' reads True if creation then throws.
                        BookCreated = True
                        Return CreateBook(New CLS_BookStructure("CmdVerifyBook", Book, String.Empty, Template))
                    End If
                Else
                    Throw New Exception("Los Datos del Libro no han sido determinados adecuadamente")
                End If
            Catch ex As Exception
                Dim ExMessage = String.Format("VerifyStruct.Error: {0}", ex.Message)
                Console.WriteLine(ExMessage)
                Throw New Exception(ExMessage)
            End Try
        End Function

        Public Function VerifyBookStruct(ByVal BookStruct As CLS_BookStructure, ByRef BookCreated As Boolean) As Integer
            Return VerifyBookStruct(BookStruct.Book, BookStruct.Template, BookCreated)
        End Function

        ''' <summary>
        ''' Order matters here. The template is verified first so its Id can be stored on the book.
        ''' The book is saved next so that CreateNormalBookTables has an Id. Default helpers run
        ''' last, matched by name. A Nothing Book or Template inside the structure fails with a null
        ''' reference, which is rewrapped like any other error.
        ''' </summary>
        Public Function CreateBook(ByVal BookStruct As CLS_BookStructure) As Integer
            Try
                If Not BookStruct Is Nothing AndAlso Not BookStruct.Book.Name Is Nothing AndAlso BookStruct.Book.Name.Trim <> String.Empty Then
                    ''Verificamos el Template
                    Dim TemplateId As Integer = BookStruct.Template.VerifyTemplateStruct(_ConnectionString, False)
                    With BookStruct.Book
                        .TemplateId = TemplateId
                        ' For a new book (Id 0) this inserts the record and writes the new Id back
                        ' onto BookStruct.Book, which the table creation on the next step reads.
                        Dim ReturnId As Integer = Me.Save(BookStruct.Book)
                        ''Creamos las Tablas del Libro
                        Me.CreateNormalBookTables(BookStruct.Book)
                        ''Agregamos Funciones Helps Predefinidas
                        Me.VerifyDefaultBookHelps(.Name)
                        Return ReturnId
                    End With
                Else
                    Throw New Exception("El Nombre del Libro no pued estar vacio")
                End If
            Catch ex As Exception
                Dim ExMessage = String.Format("CLS_BookInfo.CreateBook.Error: {0}", ex.Message)
                Console.WriteLine(ExMessage)
                Throw New Exception(ExMessage)
            End Try
        End Function

        Public Sub VerifyDefaultBookHelps(ByVal BookName As String)
            Try
                ' Scans the public types of the assembly containing this code for direct
                ' subclasses of CLS_BaseDefaultBook; a class deriving from one of those subclasses
                ' does not match.
                Dim types As Type() = Assembly.GetExecutingAssembly().GetExportedTypes()
                If Not types Is Nothing AndAlso types.Length > 0 Then
                    For Each type In types
                        If GetType(DefaultBooks.CLS_BaseDefaultBook).Equals(type.BaseType) Then
                            ' Each instance is created by full name through a parameterless
                            ' constructor and held as Object, so Book.Name and VerifyDefault are
                            ' resolved late, at run time.
                            Dim ObjBook = Assembly.GetExecutingAssembly().CreateInstance(type.FullName)
                            ' Only the requested name is trimmed before the case-insensitive
                            ' comparison: " ventas " matches "VENTAS", but a default book named
                            ' "VENTAS " would not. Every matching type runs VerifyDefault, not
                            ' just the first one.
                            If ObjBook.Book.Name.ToUpper = BookName.Trim.ToUpper Then
                                ObjBook.VerifyDefault()
                            End If
                        End If
                    Next
                End If
            Catch ex As Exception
                Dim ExMessage = String.Format("eBook.VerifyDefaultBookHelps.Error: {0}", ex.Message)
                Console.WriteLine(ExMessage)
                Throw New Exception(ExMessage)
            End Try
        End Sub

        ''' <summary>
        ''' Like GetLastAssignedDocumentNumber, this calls the shared data-layer method without this
        ''' instance's connection string.
        ''' </summary>
        Public Function DocumentExistsInBook(ByVal BookId As Integer, ByVal DocumentId As Integer) As Boolean
            Return DataLayer.CLS_Book.DocumentExistsInBook(BookId, DocumentId)
        End Function

        Public Function GetNumDocFromFilter(ByVal BookId As Integer, ByVal FilterString As String) As Integer
            Return _Data.GetNumDocFromFilter(BookId, FilterString)
        End Function

        ''' <summary>
        ''' Only a book with a non-zero projectId is treated as external. Its project's database
        ''' connection string is written to OriginalConnectionString, BookInfo is replaced by the
        ''' book loaded from that database, and True is returned. Otherwise both ByRef arguments are
        ''' left untouched and False is returned.
        ''' </summary>
        Public Function CheckAndGetExternalBookData(ByRef BookInfo As CLS_BookInfo, ByRef OriginalConnectionString As String) As Boolean
            Dim IsExternal As Boolean = False
            Try
                If Not BookInfo Is Nothing AndAlso BookInfo.projectId <> 0 Then
                    Dim ObjProjectBo = New Chk_Net.BusinessLayer.CLS_Project
                    Dim ProjectInfo = Corp.BusinessLayer.CLS_Projects_BAL.GetProject(BookInfo.projectId)
                    ' The connection-strings object is used late-bound, so
                    ' DataBaseConnectionString is resolved at run time.
                    Dim DataReturn As Object = ObjProjectBo.GetConnectionStringsObject(ProjectInfo)
                    OriginalConnectionString = DataReturn.DataBaseConnectionString
                    Dim ObjBook = New CLS_Book With {.ConnectionString = OriginalConnectionString}
                    ' The part before the first dot is dropped, e.g. "Ext.Ventas" loads "Ventas"
                    ' and "Ext.Ventas.2" loads "Ventas.2". A name without a dot has no second
                    ' element, so the index fails and surfaces as the wrapped error below.
                    Dim BookName = BookInfo.Name.Split(".", 2, StringSplitOptions.RemoveEmptyEntries)(1)
                    BookInfo = ObjBook.GetBook(BookName)
                    IsExternal = True
                End If
            Catch ex As Exception
                Throw New Exception(String.Format("CheckAndGetExternalBookData.Error: {0}", ex.Message))
            End Try
            Return IsExternal
        End Function

        ''' <summary>
        ''' Follows the same steps as the overload above, except that the project lookup uses the
        ''' given corporate connection string.
        ''' </summary>
        Public Function CheckAndGetExternalBookData(ByRef BookInfo As CLS_BookInfo, ByRef OriginalConnectionString As String, MinetraCorpConection As String) As Boolean
            Dim IsExternal As Boolean = False
            Try
                If Not BookInfo Is Nothing AndAlso BookInfo.projectId <> 0 Then
                    Dim ObjProjectBo = New Chk_Net.BusinessLayer.CLS_Project
                    Dim ProjectInfo = Corp.BusinessLayer.CLS_Projects_BAL.GetProject(BookInfo.projectId, MinetraCorpConection)
                    Dim DataReturn As Object = ObjProjectBo.GetConnectionStringsObject(ProjectInfo)
                    OriginalConnectionString = DataReturn.DataBaseConnectionString
                    Dim ObjBook = New CLS_Book With {.ConnectionString = OriginalConnectionString}
                    Dim BookName = BookInfo.Name.Split(".", 2, StringSplitOptions.RemoveEmptyEntries)(1)
                    BookInfo = ObjBook.GetBook(BookName)
                    IsExternal = True
                End If
            Catch ex As Exception
                Throw New Exception(String.Format("CheckAndGetExternalBookData.Error: {0}", ex.Message))
            End Try
            Return IsExternal
        End Function

    End Class

End Namespace
