Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess

Namespace eBOOK.DataLayer
    ''' <summary>
    ''' A virtual book: a book (Conf_Bloq, IsVirtualBook) whose documents are copied from a source, a
    ''' SQL Server table or an Access or Excel file. Its source is configured in Conf_TransfVirtual (one
    ''' row per key column) and FileVirtualConf (one row per mapped column). Works on the system
    ''' database (GLOBAL.CONFIG.SystemConnectionString).
    ''' </summary>
    Public Class CLS_BookVirtual

        Public Property ConnectionString As String
        Public Property Book As CLS_BookInfo
        Public Property KeyCols As CLS_Conf_TransfVirtual() = {}
        Public Property FieldConfigurations As New List(Of CLS_FileVirtualConf)
        ''' <summary>
        ''' The book's FileVirtualConf rows as read, the mapping UpdateFileVirtualBook imports with.
        ''' </summary>
        Public Property ColConf As DataTable

        Public Sub New()
            ConnectionString = SystemConnectionString()
        End Sub

        ''' <summary>
        ''' Reads the book's source configuration and its record.
        ''' </summary>
        Public Sub New(ByVal BookId As Integer)
            Me.New()
            KeyCols = ToCarriers(Of CLS_Conf_TransfVirtual)(CLS_SqlData.GetTable(ConnectionString, "SELECT * FROM Conf_TransfVirtual WHERE UCve_bloq = @BookId ORDER BY UKeyCol",
                                                                                CLS_SqlData.Param("@BookId", BookId))).ToArray()
            ColConf = CLS_SqlData.GetTable(ConnectionString, "SELECT * FROM FileVirtualConf WHERE Cve_Bloq = @BookId ORDER BY Nom_Col", CLS_SqlData.Param("@BookId", BookId))
            FieldConfigurations = ToCarriers(Of CLS_FileVirtualConf)(ColConf)
            Book = New CLS_Conf_Bloq(ConnectionString).GetBook(BookId)
        End Sub

        ''' <summary>
        ''' Stores Book as a new virtual book: its record, its tables (the fixed fields plus one column
        ''' per copied field) and its source configuration. Returns the new book's Id.
        ''' </summary>
        Public Function CreateVirtualBook() As Integer
            Book.IsVirtualBook = True
            Book.Id = New CLS_Conf_Bloq(ConnectionString).Insert(Book)
            Dim Maestra As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
            Maestra.CreateBookTablesOnlyFixedFields(Book.Id)
            Dim Table = CLS_SqlData.QuoteName(CLS_MAESTRA.GetBookTableNames(ConnectionString, Book.Id)(0))
            Using Conn As New SqlConnection(ConnectionString)
                Conn.Open()
                Using Tx = Conn.BeginTransaction()
                    For Each KeyCol In KeyCols
                        KeyCol.UCve_bloq = Book.Id
                        InsertCarrier("Conf_TransfVirtual", KeyCol, Tx)
                    Next
                    For Each Field In FieldConfigurations
                        Field.Cve_Bloq = Book.Id
                        InsertCarrier("FileVirtualConf", Field, Tx)
                    Next
                    For Each Field In Copied(FieldConfigurations)
                        Dim SqlType = If(Field.Tip_Col = "NUM", "float", If(Field.Tip_Col = "FEC", "datetime", "nvarchar(255)"))
                        Execute(String.Format("ALTER TABLE {0} ADD {1} {2} NULL", Table, CLS_SqlData.QuoteName(Field.Nom_Col), SqlType), Tx)
                    Next
                    Tx.Commit()
                End Using
            End Using
            Return Book.Id
        End Function

        ''' <summary>
        ''' The virtual books with their source, one row per book.
        ''' </summary>
        Public Function GetSimpleHelpTable() As DataTable
            Return CLS_SqlData.GetTable(ConnectionString, "SELECT DISTINCT c.Cve_Bloq, c.Des_Bloq, t.UServidor, t.UDatabase, t.UTableSchema, t.UTable, t.UseFile, t.FileName, t.WorkSheet " &
                                                          "FROM Conf_TransfVirtual t INNER JOIN FileVirtualConf c ON c.Cve_Bloq = t.UCve_bloq ORDER BY c.Cve_Bloq")
        End Function

        ''' <summary>
        ''' Writes the procedure VirtualBook_{Id} that copies the source table into the book's header
        ''' table, and stores its name in the key columns (UStoredProcedure). A source row whose key
        ''' columns match a document updates it; the others become new documents numbered from
        ''' @ActualFolio. The procedure returns the number of documents it added. This returns the
        ''' number of columns copied, or -1 when there is no key column or nothing to copy.
        ''' </summary>
        Public Function GenerateStoredProcedure() As Integer
            Dim Fields = Copied(FieldConfigurations)
            If KeyCols.Length = 0 OrElse Fields.Count = 0 Then Return -1
            Dim Source = KeyCols(0)
            Dim SourceTable = String.Format("{0}.{1}", CLS_SqlData.QuoteName(If(Source.UTableSchema = String.Empty, "dbo", Source.UTableSchema)), CLS_SqlData.QuoteName(Source.UTable))
            ' No database named: the table is in the book's own database.
            If Source.UDatabase <> String.Empty Then SourceTable = CLS_SqlData.QuoteName(Source.UDatabase) & "." & SourceTable
            If Source.UServidor <> String.Empty Then
                Dim Login = If(Source.UUsuario = String.Empty, "Integrated Security=SSPI", String.Format("User ID={0};Password={1}", Source.UUsuario, Source.UPassword))
                SourceTable = String.Format("OPENDATASOURCE('SQLNCLI', '{0}').{1}", String.Format("Data Source={0};{1}", Source.UServidor, Login).Replace("'", "''"), SourceTable)
            End If
            Dim KeyMatch = String.Join(" AND ", KeyCols.Select(Function(Key) String.Format("b.{0} = s.{1}", CLS_SqlData.QuoteName(Key.UKeyCol), CLS_SqlData.QuoteName(Fields.First(Function(Field) Field.Nom_Col = Key.UKeyCol).Org_Col))))
            Dim ProcedureName = String.Format("VirtualBook_{0}", Book.Id)
            Dim Procedure = String.Format(
"CREATE PROCEDURE {0} @BookId int, @ActualFolio int
AS
BEGIN
    SET NOCOUNT ON;
    UPDATE b SET {1}, b.LastUpdate = GETDATE()
        FROM {2} b INNER JOIN {3} s ON {4};
    INSERT INTO {2} (BookId, docId, DocDate, LastUpdate, {5})
        SELECT @BookId, @ActualFolio - 1 + ROW_NUMBER() OVER (ORDER BY (SELECT NULL)), GETDATE(), GETDATE(), {6}
        FROM {3} s WHERE NOT EXISTS (SELECT 1 FROM {2} b WHERE {4});
    SELECT @@ROWCOUNT;
END",
                CLS_SqlData.QuoteName(ProcedureName),
                String.Join(", ", Fields.Select(Function(Field) String.Format("b.{0} = s.{1}", CLS_SqlData.QuoteName(Field.Nom_Col), CLS_SqlData.QuoteName(Field.Org_Col)))),
                CLS_SqlData.QuoteName(CLS_MAESTRA.GetBookTableNames(ConnectionString, Book.Id)(0)), SourceTable, KeyMatch,
                String.Join(", ", Fields.Select(Function(Field) CLS_SqlData.QuoteName(Field.Nom_Col))),
                String.Join(", ", Fields.Select(Function(Field) "s." & CLS_SqlData.QuoteName(Field.Org_Col))))
            Using Conn As New SqlConnection(ConnectionString)
                Conn.Open()
                Using Tx = Conn.BeginTransaction()
                    Execute("IF OBJECT_ID(@Name, N'P') IS NOT NULL DROP PROCEDURE " & CLS_SqlData.QuoteName(ProcedureName), Tx, CLS_SqlData.Param("@Name", ProcedureName))
                    Execute(Procedure, Tx)
                    Execute("UPDATE Conf_TransfVirtual SET UStoredProcedure = @Name WHERE UCve_bloq = @BookId", Tx, CLS_SqlData.Param("@Name", ProcedureName), CLS_SqlData.Param("@BookId", Book.Id))
                    Tx.Commit()
                End Using
            End Using
            For Each KeyCol In KeyCols
                KeyCol.UStoredProcedure = ProcedureName
            Next
            Return Fields.Count
        End Function

        ''' <summary>
        ''' Runs the book's copy procedure and moves the book's folio past the documents it added;
        ''' returns their number.
        ''' </summary>
        Public Shared Function UpdateBookVirtual(ByVal BookId As Integer, ByVal ActualFolio As Integer, ByVal StoredProcedure As String) As Integer
            Dim Added As Integer
            Using Conn As New SqlConnection(SystemConnectionString()), Cmd As New SqlCommand(StoredProcedure, Conn)
                Cmd.CommandType = CommandType.StoredProcedure
                Cmd.Parameters.Add(CLS_SqlData.Param("@BookId", BookId))
                Cmd.Parameters.Add(CLS_SqlData.Param("@ActualFolio", ActualFolio))
                Conn.Open()
                Added = CInt(Cmd.ExecuteScalar())
            End Using
            MoveFolio(BookId, ActualFolio + Added)
            Return Added
        End Function

        ''' <summary>
        ''' Imports the configured file into the book's header table: the worksheet WorkSheet of the
        ''' Excel file FileName or, without a worksheet, the table UTable of the Access file FileName.
        ''' As in the copy procedure, rows matching a document on the key columns update it and the
        ''' others are added, numbered from ActualFolio; the folio moves past them and FileVirtualConf
        ''' records the file and the time of the import. Returns the number of documents added.
        ''' </summary>
        Public Shared Function UpdateFileVirtualBook(ByVal BookId As Integer, ByVal ActualFolio As Integer, ByVal KeyCols As CLS_Conf_TransfVirtual(), ByVal ColConf As DataTable) As Integer
            Dim Source = KeyCols(0)
            Dim FileConnection As String, FileQuery As String
            If Source.WorkSheet <> String.Empty Then
                Dim Builder As New OleDb.OleDbConnectionStringBuilder With {.Provider = MSAccess.Provider, .DataSource = Source.FileName}
                Builder("Extended Properties") = "Excel 12.0;HDR=YES"
                FileConnection = Builder.ConnectionString
                FileQuery = "SELECT * FROM " & CLS_SqlData.QuoteName(Source.WorkSheet.TrimEnd("$"c) & "$")
            Else
                FileConnection = MSAccess.ConnectionString(Source.FileName, Source.UPassword)
                FileQuery = "SELECT * FROM " & CLS_SqlData.QuoteName(Source.UTable)
            End If
            Dim FileRows As New DataTable
            Using Adapter As New OleDb.OleDbDataAdapter(FileQuery, FileConnection)
                Adapter.Fill(FileRows)
            End Using

            Dim Fields = Copied(ToCarriers(Of CLS_FileVirtualConf)(ColConf))
            Dim Keys = KeyCols.Select(Function(Key) Fields.First(Function(Field) Field.Nom_Col = Key.UKeyCol)).ToList()
            Dim Table = CLS_SqlData.QuoteName(CLS_MAESTRA.GetBookTableNames(SystemConnectionString(), BookId)(0))
            Dim KeyMatch = String.Join(" AND ", Keys.Select(Function(Key, i) String.Format("{0} = @k{1}", CLS_SqlData.QuoteName(Key.Nom_Col), i)))
            Dim UpdateSql = String.Format("UPDATE {0} SET {1}, LastUpdate = GETDATE() WHERE {2}", Table,
                                          String.Join(", ", Fields.Select(Function(Field, i) String.Format("{0} = @c{1}", CLS_SqlData.QuoteName(Field.Nom_Col), i))), KeyMatch)
            Dim InsertSql = String.Format("INSERT INTO {0} (BookId, docId, DocDate, LastUpdate, {1}) VALUES (@BookId, @docId, GETDATE(), GETDATE(), {2})", Table,
                                          String.Join(", ", Fields.Select(Function(Field) CLS_SqlData.QuoteName(Field.Nom_Col))),
                                          String.Join(", ", Fields.Select(Function(Field, i) "@c" & i)))
            Dim Added As Integer
            Using Conn As New SqlConnection(SystemConnectionString())
                Conn.Open()
                Using Tx = Conn.BeginTransaction()
                    For Each Row As DataRow In FileRows.Rows
                        Dim Values = Fields.Select(Function(Field, i) CLS_SqlData.Param("@c" & i, Row(Field.Org_Col))).
                            Concat(Keys.Select(Function(Key, i) CLS_SqlData.Param("@k" & i, Row(Key.Org_Col))))
                        If Execute(UpdateSql, Tx, Values.ToArray()) = 0 Then
                            Execute(InsertSql, Tx, Values.Concat({CLS_SqlData.Param("@BookId", BookId), CLS_SqlData.Param("@docId", ActualFolio + Added)}).ToArray())
                            Added += 1
                        End If
                    Next
                    Execute("UPDATE FileVirtualConf SET Ult_Archivo = @FileName, Ult_Import = SYSDATETIME() WHERE Cve_Bloq = @BookId", Tx,
                            CLS_SqlData.Param("@FileName", Source.FileName), CLS_SqlData.Param("@BookId", BookId))
                    Tx.Commit()
                End Using
            End Using
            MoveFolio(BookId, ActualFolio + Added)
            Return Added
        End Function

        Private Shared Sub MoveFolio(ByVal BookId As Integer, ByVal Folio As Integer)
            Dim Books As New CLS_Conf_Bloq(SystemConnectionString())
            Dim Book = Books.GetBook(BookId)
            Book.ActualFolio = Folio
            Books.Update(Book)
        End Sub

        ''' <summary>
        ''' The fields whose column is copied: the included ones and the key columns.
        ''' </summary>
        Private Shared Function Copied(ByVal Fields As List(Of CLS_FileVirtualConf)) As List(Of CLS_FileVirtualConf)
            Return Fields.Where(Function(Field) Field.Inc_Col = "T" OrElse Field.Key_Col = "T").ToList()
        End Function

        Private Shared Function SystemConnectionString() As String
            Return If(PROCNASA.GLOBAL.CONFIG Is Nothing, Nothing, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
        End Function

        Private Shared Function Execute(ByVal Sql As String, ByVal Tx As SqlTransaction, ByVal ParamArray Parameters() As SqlParameter) As Integer
            Using Cmd As New SqlCommand(Sql, Tx.Connection, Tx)
                Cmd.Parameters.AddRange(Parameters)
                Return Cmd.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>
        ''' Writes a carrier into the table of the same columns (its property names).
        ''' </summary>
        Private Shared Sub InsertCarrier(ByVal TableName As String, ByVal Item As Object, ByVal Tx As SqlTransaction)
            Dim Props = Item.GetType().GetProperties()
            Execute(String.Format("INSERT INTO {0} ({1}) VALUES (@{2})", TableName, String.Join(", ", Props.Select(Function(Prop) Prop.Name)), String.Join(", @", Props.Select(Function(Prop) Prop.Name))),
                    Tx, Props.Select(Function(Prop) CLS_SqlData.Param("@" & Prop.Name, Prop.GetValue(Item))).ToArray())
        End Sub

        ''' <summary>
        ''' One carrier per row, set from the columns of the same name; NULL leaves the default.
        ''' </summary>
        Private Shared Function ToCarriers(Of T As New)(ByVal Table As DataTable) As List(Of T)
            Dim Items As New List(Of T)
            For Each Row As DataRow In Table.Rows
                Dim Item As New T
                For Each Column As DataColumn In Table.Columns
                    If Not IsDBNull(Row(Column)) Then GetType(T).GetProperty(Column.ColumnName).SetValue(Item, Row(Column))
                Next
                Items.Add(Item)
            Next
            Return Items
        End Function

    End Class
End Namespace
