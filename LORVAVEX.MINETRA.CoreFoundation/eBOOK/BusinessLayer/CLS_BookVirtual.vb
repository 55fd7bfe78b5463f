' Wraps the data-layer CLS_BookVirtual so that a disconnected (virtual) book can be set up from
' plain properties, then saved or refreshed. Callers fill the connection and sheet properties and
' FieldConfigurations, then call Save. Save turns each field into a CLS_FileVirtualConf mapping
' and each key field into a CLS_Conf_TransfVirtual entry on the wrapped object before creating the
' book. UpdateVirtualBook reloads a saved book by id and refreshes it through a stored procedure
' or from a file, depending on its first key column. The shared MS Access helpers check their
' input, delegate to DataAccess.MSAccess and rethrow failures with the method name prepended.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
''' <summary>
''' Clase para encapsular la logica para la configuracioon de libros desconectados
''' </summary>
''' <remarks></remarks>
Namespace eBook.BusinessLayer
    Public Class CLS_BookVirtual
        ''' <summary>
        ''' Data-layer book that this object fills and delegates to. The id constructor loads it;
        ''' otherwise Save or GetSimpleHelpTable creates an empty one on first use.
        ''' UpdateVirtualBook reads it from a freshly constructed instance.
        ''' </summary>
        Private _BaseBook As DataLayer.CLS_BookVirtual
        Private _FieldConfigurations As List(Of CLS_VirtualBookField)

#Region "Propiedades"
        ''' <summary>
        ''' Copied into Cve_Bloq and UCve_bloq of every mapping Save builds. The id constructor does
        ''' not assign it, so callers set it themselves.
        ''' </summary>
        Public Property BookId As Integer
        Public Property BookName As String = String.Empty
        Public Property Server As String = String.Empty
        Public Property UserName As String = String.Empty
        Public Property Password As String = String.Empty
        Public Property Database As String = String.Empty
        Public Property TableSchema As String = String.Empty
        Public Property TableName As String = String.Empty
        ''' <summary>
        ''' When True, Save sets UseFile = 1 on each key column, and UpdateVirtualBook later reads
        ''' that flag to choose the file refresh path over the stored procedure path.
        ''' </summary>
        Public Property IsFileBased As Boolean
        Public Property FileName As String = String.Empty
        Public Property WorkSheetName As String = String.Empty
        ''' <summary>
        ''' The getter creates an empty list on first read, so Save can iterate without a null
        ''' check. Assigning Nothing is allowed; the next read replaces it with a new empty list.
        ''' </summary>
        Public Property FieldConfigurations As List(Of CLS_VirtualBookField)
            Get
                If _FieldConfigurations Is Nothing Then _FieldConfigurations = New List(Of CLS_VirtualBookField)
                Return _FieldConfigurations
            End Get
            Set(value As List(Of CLS_VirtualBookField))
                _FieldConfigurations = value
            End Set
        End Property
#End Region
#Region "Constructors"
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Loads the stored book and throws if it is missing or has no key columns, so an instance
        ''' built here has at least one key column.
        ''' </summary>
        Public Sub New(ByVal BookId As Integer)
            BuildBaseBook(BookId)
        End Sub
#End Region

#Region "Private Methods"
        Private Sub BuildBaseBook(ByVal BookId As Integer)
            Try
                _BaseBook = New DataLayer.CLS_BookVirtual(BookId)
                ' A book counts as found only when its Id is positive and at least one key column
                ' exists; either failure raises an exception that the handler just below catches.
                If _BaseBook.Book.Id <= 0 OrElse _BaseBook.KeyCols.Length <= 0 Then Throw New Exception("Libro no encontrado")
            Catch ex As Exception
                Console.WriteLine(String.Format("LORVAVEX.MINETRA.CoreFoundation.eBook.BussinesLayer.CLS_BookVirtual.BuildBaseBook Message: {0}", ex.Message))
                ' The message is written to the console and rethrown with this method's full name
                ' as a prefix; only the message text travels on, not the original exception
                ' object.
                Throw New Exception(String.Format("LORVAVEX.MINETRA.CoreFoundation.eBook.BussinesLayer.CLS_BookVirtual.BuildBaseBook Message: {0}", ex.Message))
            End Try
        End Sub
#End Region
#Region "Class Methods"
        Public Function Save() As Integer
            Try
                ' A new book has no loaded data-layer object, so an empty one is created here.
                If _BaseBook Is Nothing Then _BaseBook = New DataLayer.CLS_BookVirtual
                With _BaseBook
                    ' BookName is copied only when the Book record is new; a book loaded by id
                    ' keeps its stored name.
                    If .Book Is Nothing Then
                        .Book = New CLS_BookInfo
                        .Book.Name = BookName
                    End If
                    ' Key columns and field mappings are both rebuilt from scratch on each call,
                    ' so repeated Save calls do not accumulate entries.
                    .KeyCols = New CLS_Conf_TransfVirtual() {}
                    'Construyendo FieldConfiguration
                    .FieldConfigurations = New List(Of CLS_FileVirtualConf)
                    ' Only fields whose ColumnType is one of the five values listed below produce
                    ' entries; any other value falls through the Select Case and is skipped.
                    For i As Integer = 0 To FieldConfigurations.Count - 1
                        'determinando si tiene una llave principal,
                        'si es nula o de otro tipo, tendremos que agregar una localmente
                        Select Case FieldConfigurations(i).ColumnType
                            ' Every field type produces a mapping.
                            Case CLS_Template_Fields.eFieldTypes.Clave,
                                CLS_Template_Fields.eFieldTypes.Fecha,
                                CLS_Template_Fields.eFieldTypes.Numero,
                                CLS_Template_Fields.eFieldTypes.Otro,
                                CLS_Template_Fields.eFieldTypes.Texto
                                If FieldConfigurations(i).IsKeyColumn Then
                                    ' Grows the array by one: ReDim Preserve takes an upper bound,
                                    ' and using the current length as that bound gives length + 1.
                                    ' For example, length 0 becomes 1 with the new slot at index
                                    ' 0, which the following lines fill.
                                    ReDim Preserve .KeyCols(.KeyCols.Length)
                                    .KeyCols(.KeyCols.Length - 1) = New CLS_Conf_TransfVirtual
                                    .KeyCols(.KeyCols.Length - 1).FileName = FileName
                                    .KeyCols(.KeyCols.Length - 1).UCve_bloq = BookId
                                    .KeyCols(.KeyCols.Length - 1).UDatabase = Database
                                    .KeyCols(.KeyCols.Length - 1).UKeyCol = FieldConfigurations(i).ColumnName
                                    .KeyCols(.KeyCols.Length - 1).UPassword = Password
                                    ' UseFile is set only for file-based books; otherwise it keeps
                                    ' whatever value a new CLS_Conf_TransfVirtual starts with.
                                    If IsFileBased Then
                                        .KeyCols(.KeyCols.Length - 1).UseFile = 1
                                    End If
                                    .KeyCols(.KeyCols.Length - 1).UServidor = Server
                                    .KeyCols(.KeyCols.Length - 1).UTable = TableName
                                    .KeyCols(.KeyCols.Length - 1).UTableSchema = TableSchema
                                    .KeyCols(.KeyCols.Length - 1).UUsuario = UserName
                                    .KeyCols(.KeyCols.Length - 1).WorkSheet = WorkSheetName
                                End If
                                ' Every accepted field, key or not, also gets a mapping row with
                                ' the book id and name, its flags and its last import details.
                                Dim cnf As New CLS_FileVirtualConf
                                cnf.Cve_Bloq = BookId
                                cnf.Des_Bloq = BookName
                                cnf.Hoja_Trabajo = WorkSheetName
                                cnf.Id_Doc = FieldConfigurations(i).TemplateId
                                ' Booleans are stored as the strings "T" and "F".
                                If FieldConfigurations(i).IncludeColumn Then cnf.Inc_Col = "T" Else cnf.Inc_Col = "F"
                                If FieldConfigurations(i).IsKeyColumn Then cnf.Key_Col = "T" Else cnf.Key_Col = "F"
                                cnf.Nom_Col = FieldConfigurations(i).ColumnName
                                cnf.Org_Col = FieldConfigurations(i).OriginalColumn
                                ' Maps the enum to the three-letter code stored in Tip_Col, for
                                ' example Fecha becomes FEC. These five cases match the outer
                                ' Select Case, so every mapping added gets a code.
                                Select Case FieldConfigurations(i).ColumnType
                                    Case CLS_Template_Fields.eFieldTypes.Clave : cnf.Tip_Col = "CLA"
                                    Case CLS_Template_Fields.eFieldTypes.Fecha : cnf.Tip_Col = "FEC"
                                    Case CLS_Template_Fields.eFieldTypes.Numero : cnf.Tip_Col = "NUM"
                                    Case CLS_Template_Fields.eFieldTypes.Texto : cnf.Tip_Col = "TXT"
                                    Case CLS_Template_Fields.eFieldTypes.Otro : cnf.Tip_Col = "OTR"
                                End Select
                                cnf.Ult_Archivo = FieldConfigurations(i).LastFileName
                                cnf.Ult_Import = FieldConfigurations(i).LastImportDate
                                .FieldConfigurations.Add(cnf)
                        End Select
                    Next
                    ' CreateVirtualBook runs only when Book.Id is 0, and its result is returned.
                    ' For a book that already has an Id, the rebuilt lists stay on _BaseBook and
                    ' the function ends without a Return, so Visual Basic yields Integer's
                    ' default, 0.
                    If .Book.Id = 0 Then Return .CreateVirtualBook
                End With
            Catch ex As Exception
                Console.WriteLine("LORVAVEX.MINETRA.CoreFoundation.eBook.BussinesLayer.CLS_BookVirtual.Save Message: " & ex.Message)
                Throw New Exception("LORVAVEX.MINETRA.CoreFoundation.eBook.BussinesLayer.CLS_BookVirtual.Save Message: " & ex.Message)
            End Try
        End Function
        ''' <summary>
        ''' Devuelve un datatable con la forma de la tabla virtual
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetSimpleHelpTable() As DataTable
            ' Works without a loaded book: an empty data-layer object is created if needed, and
            ' the table shape comes entirely from it.
            If _BaseBook Is Nothing Then _BaseBook = New DataLayer.CLS_BookVirtual
            Return _BaseBook.GetSimpleHelpTable
        End Function
        ''' <summary>
        ''' Actualiza los datos del libro virtual con base en las configuraciones existentes
        ''' </summary>
        ''' <param name="BookId"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function UpdateVirtualBook(ByVal BookId As Integer) As Integer
            Try
                ' Going through the id constructor reuses its check, so a missing book or one
                ' without key columns fails before the branches below. The private field is
                ' readable here because the shared method belongs to the same class.
                Dim BaseBook As DataLayer.CLS_BookVirtual = New CLS_BookVirtual(BookId)._BaseBook
                If BaseBook.Book.IsVirtualBook Then
                    If BaseBook.KeyCols.Length > 0 Then
                        ' The first key column decides the source type. A UseFile other than 1
                        ' means a database source refreshed through a stored procedure; UseFile =
                        ' 1 means a file refreshed with the key columns and ColConf.
                        If BaseBook.KeyCols(0).UseFile <> 1 Then
                            ' The stored procedure is generated first. Only a result of 0 or more
                            ' continues to the update, which uses the book's current folio and the
                            ' name held in the first key column's UStoredProcedure.
                            If BaseBook.GenerateStoredProcedure() >= 0 Then
                                Return DataLayer.CLS_BookVirtual.UpdateBookVirtual(BookId, BaseBook.Book.ActualFolio, BaseBook.KeyCols(0).UStoredProcedure)
                            Else
                                Throw New Exception("Error en propiedad ustoredprocedure, debe ser >= 0")
                            End If
                        Else
                            Return DataLayer.CLS_BookVirtual.UpdateFileVirtualBook(BookId, BaseBook.Book.ActualFolio, BaseBook.KeyCols, BaseBook.ColConf)
                        End If
                    Else
                        Throw New Exception("No existe configuracion de Key Column para el libro")
                    End If
                Else
                    Throw New Exception("Libro no configurado como libro virtual.. verifique la configuracion")
                End If
            Catch ex As Exception
                ' Unlike the other methods, this one does not write to the console; through
                ' TargetSite, the rethrown message adds the name of the method that raised the
                ' original exception.
                Throw New Exception("LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_BookVirtual.UpdateVirtualBook: " & ex.TargetSite.Name & " Message: " & ex.Message)
            End Try
        End Function

#End Region
#Region "Shared methods"
        ''' <summary>
        ''' Prueba conexion a una base de datos MDB
        ''' </summary>
        ''' <param name="MdbFile"></param>
        ''' <param name="Password"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function TestMSAccessConnection(ByVal MdbFile As String, ByVal Password As String) As Boolean
            Try
                ' The path must be non-blank and name an existing file; a blank path and a path to
                ' a missing file both fall through to the exception below.
                If MdbFile IsNot Nothing AndAlso MdbFile.Trim <> String.Empty Then
                    If System.IO.File.Exists(MdbFile) Then
                        Return DataAccess.MSAccess.TestConnection(MdbFile, Password)
                    End If
                End If
                ' Thrown inside the Try, so this method's own handler catches it and it reaches
                ' the caller with the method-name prefix added.
                Throw New Exception("Debe especificar un archivo")
            Catch ex As Exception
                Console.WriteLine("LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.TestMSAccessConnection Message: " & ex.Message)
                Throw New Exception("LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.TestMSAccessConnection Message: " & ex.Message)
            End Try
        End Function
        ''' <summary>
        ''' Devuelve un arreglo con el catalogo de tablas del archivo mdb
        ''' </summary>
        ''' <param name="MdbFile"></param>
        ''' <param name="Password"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetMSAccessTableCatalog(ByVal MdbFile As String, ByVal Password As String) As List(Of String)
            Try
                ' Same checks as TestMSAccessConnection: a blank path or a missing file ends in
                ' the exception below.
                If MdbFile IsNot Nothing AndAlso MdbFile.Trim <> String.Empty Then
                    If System.IO.File.Exists(MdbFile) Then
                        Return DataAccess.MSAccess.GetTableCatalog(MdbFile, Password)
                    End If
                End If
                Throw New Exception("Debe especificar un archivo")
            Catch ex As Exception
                Console.WriteLine("LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.GetMSAccessTableCatalog Message: " & ex.Message)
                Throw New Exception("LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.GetMSAccessTableCatalog Message: " & ex.Message)
            End Try
        End Function
        ''' <summary>
        ''' Devuelve un DataTable con los primeros registros de la tabla indicada
        ''' </summary>
        ''' <param name="MdbFile"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetMsAccessTop100PreviewDatatable(ByVal MdbFile As String, ByVal Password As String, ByVal TableName As String, ByRef ProgressMaximum As Integer, ByRef ProgressValue As Integer) As DataTable
            Dim dtresult As DataTable = Nothing
            Try
                ' Requires a non-blank path and table name but, unlike the two methods above, does
                ' not check here that the file exists.
                If MdbFile IsNot Nothing AndAlso MdbFile.Trim <> String.Empty AndAlso TableName IsNot Nothing AndAlso TableName.Trim <> String.Empty Then
                    ' The progress counters are passed ByRef, so the caller sees whatever values
                    ' GetTop100DataTable assigns to them.
                    dtresult = DataAccess.MSAccess.GetTop100DataTable(MdbFile, Password, TableName, ProgressMaximum, ProgressValue)
                Else
                    Throw New Exception("Error al obtener la informacion necesaria del template (parametros)")
                End If
            Catch ex As Exception
                Console.WriteLine("LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.GetMsAccessTop100PreviewDatatable Message: " & ex.Message)
                Throw New Exception("LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.GetMsAccessTop100PreviewDatatable Message: " & ex.Message)
            End Try
            ' Reached only when no exception occurred; the table is whatever GetTop100DataTable
            ' returned.
            Return dtresult
        End Function

#End Region
    End Class
End Namespace
