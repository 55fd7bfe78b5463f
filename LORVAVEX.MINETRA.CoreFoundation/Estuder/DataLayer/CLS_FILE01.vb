Namespace Estuder.DataLayer
    ''' <summary>
    ''' The option and file behind each menu item, table FILE01 (Schema.sql). The file's bytes
    ''' (FileData) are read only when asked for.
    ''' </summary>
    Public Class CLS_FILE01

        ''' <summary>
        ''' Every column is qualified with FILE01 so the query in GetOptionTableForUSer, which joins
        ''' MENU00 (also with an Id column), stays unambiguous. FileData is left out here and
        ''' appended only by SelectColumns.
        ''' </summary>
        Private Const Columns As String = "FILE01.Id, FILE01.IdPadre01, FILE01.Tipo01, FILE01.Clave01, FILE01.DescCt01, FILE01.DescLg01, FILE01.Param01, FILE01.UrlDocumentation, " &
            "FILE01.archivo01, FILE01.ProgramCode, FILE01.Icon, FILE01.CreationDate, FILE01.ModificationDate, FILE01.CreationUser, FILE01.ModificationUser, FILE01.FileDate, FILE01.FileSize"

        ''' <summary>
        ''' Used by every query and never checked here, so it must be set, through this property or
        ''' the second constructor, before any call.
        ''' </summary>
        Public Property ConnectionString As String

        Public Sub New()
        End Sub

        Public Sub New(ConnectionString As String)
            Me.ConnectionString = ConnectionString
        End Sub

        ''' <summary>
        ''' Nothing when there is no such option.
        ''' </summary>
        Public Function GetEntityObject(Id As Integer, IncludeFile As Boolean) As EntityObjects.CLS_MenuOptionInfo
            ' IncludeFile is used twice: it picks the columns and tells Find whether to read
            ' FileData. Both uses take the same argument, so Find never reads a column that was
            ' not selected.
            Return Find("SELECT " & SelectColumns(IncludeFile) & " FROM FILE01 WHERE Id = @Id;", New Dictionary(Of String, Object) From {{"Id", Id}}, IncludeFile).FirstOrDefault()
        End Function

        ''' <summary>
        ''' Returns the new Id.
        ''' </summary>
        Public Function Insert(Info As EntityObjects.CLS_MenuOptionInfo) As Integer
            ' Every field, including the creation and modification dates and users, is written
            ' exactly as Info holds it; nothing is stamped here. The trailing SELECT makes the
            ' scalar the identity of the new row.
            Return CLS_SqlData.ExecuteScalar(ConnectionString, "INSERT INTO FILE01 (IdPadre01, Tipo01, Clave01, DescCt01, DescLg01, Param01, UrlDocumentation, archivo01, ProgramCode, Icon, " &
                                             "CreationDate, ModificationDate, CreationUser, ModificationUser, FileDate, FileSize, FileData) VALUES (@IdPadre01, @Tipo01, @Clave01, @DescCt01, " &
                                             "@DescLg01, @Param01, @UrlDocumentation, @archivo01, @ProgramCode, @Icon, @CreationDate, @ModificationDate, @CreationUser, @ModificationUser, " &
                                             "@FileDate, @FileSize, @FileData); SELECT CAST(SCOPE_IDENTITY() AS int);", Values(Info))
        End Function

        ''' <summary>
        ''' Returns the number of rows written. An option without FileData (read without its file)
        ''' keeps the stored file.
        ''' </summary>
        Public Function Update(Info As EntityObjects.CLS_MenuOptionInfo) As Integer
            ' Values wraps a Nothing FileData in a null SqlBinary, which is sent as SQL NULL, so
            ' COALESCE falls back to the stored file. Icon has no such fallback: an Info whose
            ' Icon is Nothing writes NULL to it. Every other listed column, including the creation
            ' date and user, is overwritten from Info.
            Return CLS_SqlData.ExecuteNonQuery(ConnectionString, "UPDATE FILE01 SET IdPadre01 = @IdPadre01, Tipo01 = @Tipo01, Clave01 = @Clave01, DescCt01 = @DescCt01, DescLg01 = @DescLg01, " &
                                               "Param01 = @Param01, UrlDocumentation = @UrlDocumentation, archivo01 = @archivo01, ProgramCode = @ProgramCode, Icon = @Icon, " &
                                               "CreationDate = @CreationDate, ModificationDate = @ModificationDate, CreationUser = @CreationUser, ModificationUser = @ModificationUser, " &
                                               "FileDate = @FileDate, FileSize = @FileSize, FileData = COALESCE(@FileData, FileData) WHERE Id = @Id;", Values(Info))
        End Function

        ''' <summary>
        ''' Matches on Id, menu item, type, key, short description and program code where they are set
        ''' (not 0, not empty).
        ''' </summary>
        Public Function FindBy(Info As EntityObjects.CLS_MenuOptionInfo, IncludeFile As Boolean) As List(Of EntityObjects.CLS_MenuOptionInfo)
            ' Nothing strings become "" and so impose no filter, and ItemType 0 matches any type.
            ' For example, Id 0 and MenuId 3 with everything else unset returns all options of
            ' menu item 3, ordered by Id.
            Return Find("SELECT " & SelectColumns(IncludeFile) & " FROM FILE01 WHERE (@Id = 0 OR Id = @Id) AND (@IdPadre01 = 0 OR IdPadre01 = @IdPadre01) " &
                        "AND (@Tipo01 = 0 OR Tipo01 = @Tipo01) AND (@Clave01 = '' OR Clave01 = @Clave01) AND (@DescCt01 = '' OR DescCt01 = @DescCt01) " &
                        "AND (@ProgramCode = '' OR ProgramCode = @ProgramCode) ORDER BY Id;",
                        New Dictionary(Of String, Object) From {{"Id", Info.Id}, {"IdPadre01", Info.MenuId}, {"Tipo01", Info.ItemType}, {"Clave01", If(Info.Clave, "")},
                                                               {"DescCt01", If(Info.ShortDescription, "")}, {"ProgramCode", If(Info.ProgramCode, "")}}, IncludeFile)
        End Function

        Public Function GetOptionTable() As DataTable
            ' Leaves out the file bytes, which keeps the table small.
            Return GetOptionTable(False)
        End Function

        Public Function GetOptionTable(IncludeFileData As Boolean) As DataTable
            ' With IncludeFileData True, every row of the table carries its FileData.
            Return CLS_SqlData.GetTable(ConnectionString, "SELECT " & SelectColumns(IncludeFileData) & " FROM FILE01 ORDER BY DescCt01;", New Dictionary(Of String, Object))
        End Function

        ''' <summary>
        ''' The options of the active menu items the user may open (CLS_MenuPermitions.UserPermition).
        ''' </summary>
        Public Function GetOptionTableForUSer(Initials As String, PositionCode As String, GroupCode As String) As DataTable
            ' Always uses Columns, so FileData is never loaded here. The permission expression
            ' from CLS_MenuPermitions is spliced into the SQL text, and its parameters come from
            ' UserValues, so the two must agree on parameter names. Only options whose menu item
            ' has Activa00 = 1 are returned.
            Return CLS_SqlData.GetTable(ConnectionString, "SELECT " & Columns & " FROM FILE01 JOIN MENU00 ON MENU00.Id = FILE01.IdPadre01 " &
                                        "WHERE MENU00.Activa00 = 1 AND " & CLS_MenuPermitions.UserPermition & " = 1 ORDER BY FILE01.DescCt01;",
                                        CLS_MenuPermitions.UserValues(Initials, PositionCode, GroupCode))
        End Function

        Private Shared Function SelectColumns(IncludeFile As Boolean) As String
            ' False gives Columns unchanged; True gives Columns followed by ", FILE01.FileData".
            Return Columns & If(IncludeFile, ", FILE01.FileData", "")
        End Function

        Private Shared Function Values(Info As EntityObjects.CLS_MenuOptionInfo) As Dictionary(Of String, Object)
            ' Shared by Insert and Update. Icon and FileData are wrapped in SqlBinary so the
            ' parameters are typed as binary even when the array is Nothing.
            Return New Dictionary(Of String, Object) From {
                {"Id", Info.Id}, {"IdPadre01", Info.MenuId}, {"Tipo01", Info.ItemType}, {"Clave01", Info.Clave}, {"DescCt01", Info.ShortDescription},
                {"DescLg01", Info.LongDescription}, {"Param01", Info.Parameters}, {"UrlDocumentation", Info.UrlDocumentation}, {"archivo01", Info.FileFullPath},
                {"ProgramCode", Info.ProgramCode}, {"Icon", New SqlTypes.SqlBinary(Info.Icon)}, {"CreationDate", Info.CreationDate},
                {"ModificationDate", Info.ModificationDate}, {"CreationUser", Info.CreationUser}, {"ModificationUser", Info.ModificationUser},
                {"FileDate", Info.FileDate}, {"FileSize", Info.FileSize}, {"FileData", New SqlTypes.SqlBinary(Info.FileData)}}
        End Function

        Private Function Find(Sql As String, Values As Dictionary(Of String, Object), IncludeFile As Boolean) As List(Of EntityObjects.CLS_MenuOptionInfo)
            Dim List As New List(Of EntityObjects.CLS_MenuOptionInfo)
            For Each Row As DataRow In CLS_SqlData.GetTable(ConnectionString, Sql, Values).Rows
                ' Id, MenuId and ItemType are read straight from the row, so a NULL in any of them
                ' fails the conversion. Missing text becomes "", missing dates become Today and a
                ' missing FileSize becomes 0. ProgramCode and Icon may stay Nothing. As a result,
                ' a row with a NULL CreationDate comes back as Today, and saving it through Update
                ' writes Today.
                Dim Info As New EntityObjects.CLS_MenuOptionInfo() With {
                    .Id = Row(EntityObjects.CLS_MenuOptionInfo.FieldName.Id),
                    .MenuId = Row(EntityObjects.CLS_MenuOptionInfo.FieldName.MenuId),
                    .ItemType = Row(EntityObjects.CLS_MenuOptionInfo.FieldName.TypeId),
                    .Clave = If(CLS_SqlData.Value(Row, EntityObjects.CLS_MenuOptionInfo.FieldName.Clave), ""),
                    .ShortDescription = If(CLS_SqlData.Value(Row, EntityObjects.CLS_MenuOptionInfo.FieldName.ShortDescription), ""),
                    .LongDescription = If(CLS_SqlData.Value(Row, EntityObjects.CLS_MenuOptionInfo.FieldName.LongDescription), ""),
                    .Parameters = If(CLS_SqlData.Value(Row, EntityObjects.CLS_MenuOptionInfo.FieldName.Parameters), ""),
                    .UrlDocumentation = If(CLS_SqlData.Value(Row, EntityObjects.CLS_MenuOptionInfo.FieldName.UrlDocumentation), ""),
                    .FileFullPath = If(CLS_SqlData.Value(Row, EntityObjects.CLS_MenuOptionInfo.FieldName.FileFullPath), ""),
                    .ProgramCode = CLS_SqlData.Value(Row, EntityObjects.CLS_MenuOptionInfo.FieldName.ProgramCode),
                    .Icon = CLS_SqlData.Value(Row, "Icon"),
                    .CreationDate = If(CLS_SqlData.Value(Row, "CreationDate"), Today),
                    .ModificationDate = If(CLS_SqlData.Value(Row, "ModificationDate"), Today),
                    .CreationUser = If(CLS_SqlData.Value(Row, "CreationUser"), ""),
                    .ModificationUser = If(CLS_SqlData.Value(Row, "ModificationUser"), ""),
                    .FileDate = If(CLS_SqlData.Value(Row, "FileDate"), Today),
                    .FileSize = If(CLS_SqlData.Value(Row, "FileSize"), 0)}
                ' FileData is read only when it was selected; otherwise it stays unset, which is
                ' what lets Update keep the stored file.
                If IncludeFile Then Info.FileData = CLS_SqlData.Value(Row, "FileData")
                List.Add(Info)
            Next
            Return List
        End Function

    End Class
End Namespace
