Namespace Common.DataLayer.DataAccess
    ''' <summary>
    ''' Access databases (.mdb, .accdb) read over OLE DB with the ACE provider.
    ''' </summary>
    Public NotInheritable Class MSAccess

        Friend Const Provider As String = "Microsoft.ACE.OLEDB.12.0"

        Friend Shared Function ConnectionString(ByVal MdbFile As String, ByVal Password As String) As String
            Dim Builder As New OleDb.OleDbConnectionStringBuilder With {.Provider = Provider, .DataSource = MdbFile}
            If Not String.IsNullOrEmpty(Password) Then Builder("Jet OLEDB:Database Password") = Password
            Return Builder.ConnectionString
        End Function

        ''' <summary>
        ''' True when the file opens with the password; False when the provider refuses it.
        ''' </summary>
        Public Shared Function TestConnection(ByVal MdbFile As String, ByVal Password As String) As Boolean
            Using Conn As New OleDb.OleDbConnection(ConnectionString(MdbFile, Password))
                Try
                    Conn.Open()
                    Return True
                Catch ex As OleDb.OleDbException
                    Return False
                End Try
            End Using
        End Function

        ''' <summary>
        ''' The names of the file's user tables.
        ''' </summary>
        Public Shared Function GetTableCatalog(ByVal MdbFile As String, ByVal Password As String) As List(Of String)
            Using Conn As New OleDb.OleDbConnection(ConnectionString(MdbFile, Password))
                Conn.Open()
                Dim Tables = Conn.GetOleDbSchemaTable(OleDb.OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
                Return Tables.Rows.Cast(Of DataRow)().Select(Function(Row) CStr(Row("TABLE_NAME"))).ToList()
            End Using
        End Function

        ''' <summary>
        ''' The first 100 rows of the table. ProgressMaximum is set to the rows to read and ProgressValue
        ''' counts them as they are read, so a caller passing its own fields can show the progress.
        ''' </summary>
        Public Shared Function GetTop100DataTable(ByVal MdbFile As String, ByVal Password As String, ByVal TableName As String, ByRef ProgressMaximum As Integer, ByRef ProgressValue As Integer) As DataTable
            Dim Table As New DataTable(TableName)
            Using Conn As New OleDb.OleDbConnection(ConnectionString(MdbFile, Password))
                Conn.Open()
                ProgressValue = 0
                ProgressMaximum = Math.Min(CInt(PROCNASA.DataAccess.OledbHelper.ExecutaScalar_(Conn, "SELECT COUNT(*) FROM " & CLS_SqlData.QuoteName(TableName))), 100)
                Using Cmd As New OleDb.OleDbCommand("SELECT TOP 100 * FROM " & CLS_SqlData.QuoteName(TableName), Conn), Reader = Cmd.ExecuteReader()
                    For i As Integer = 0 To Reader.FieldCount - 1
                        Table.Columns.Add(Reader.GetName(i), Reader.GetFieldType(i))
                    Next
                    Dim Values(Reader.FieldCount - 1) As Object
                    While Reader.Read()
                        Reader.GetValues(Values)
                        Table.Rows.Add(Values)
                        ProgressValue += 1
                    End While
                End Using
            End Using
            Return Table
        End Function

    End Class
End Namespace
