Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBOOK.DataLayer
    ''' <summary>
    ''' Book templates (table Templates, one per Description) and their fields (table TemplateFields,
    ''' columns named as the CLS_Template_Fields properties they hold).
    ''' </summary>
    Public Class CLS_TemplateDAL

        Private Const FieldColumns As String = "FieldName,Description,FieldType,SectionType,Length,IsMandatory,TabIndex,Coord_X,Coord_Y,Width"

        Public Property ConnectionString As String

        ''' <summary>
        ''' The Id of the template with this description (0 when none) and its stored Version.
        ''' </summary>
        Public Function GetTemplateId(ByVal Description As String, ByRef Version As String) As Integer
            ' Only the first returned row is read. When no template has this description, Version
            ' keeps the value the caller passed in.
            Dim Table = CLS_SqlData.GetTable(ConnectionString, "SELECT Id, Version FROM Templates WHERE Description = @Description",
                                             CLS_SqlData.Param("@Description", Description))
            If Table.Rows.Count = 0 Then Return 0
            Version = CStr(Table.Rows(0)("Version"))
            Return CInt(Table.Rows(0)("Id"))
        End Function

        ''' <summary>
        ''' In one transaction: inserts the template (TemplateId 0) or sets its version, and replaces
        ''' its fields with the ones given. Returns the template's Id.
        ''' </summary>
        Public Function Save(ByVal TemplateId As Integer, ByVal Description As String, ByVal Version As String, ByVal Fields As CLS_Template_Field_Collection) As Integer
            Using Conn As New SqlConnection(ConnectionString)
                Conn.Open()
                ' The template row, the delete and every field insert share this transaction. If
                ' any command throws, the transaction is disposed without Commit and none of those
                ' changes is kept.
                Using Tran = Conn.BeginTransaction()
                    If TemplateId = 0 Then
                        ' SCOPE_IDENTITY in the same batch gives the Id just created, cast to int
                        ' so that CInt can take it. Reassigning TemplateId makes the delete and
                        ' the field inserts below use the new Id.
                        TemplateId = CInt(Command(Tran, "INSERT INTO Templates (Description, Version) VALUES (@Description, @Version); SELECT CAST(SCOPE_IDENTITY() AS int)",
                                                  CLS_SqlData.Param("@Description", Description), CLS_SqlData.Param("@Version", Version)).ExecuteScalar())
                    Else
                        Command(Tran, "UPDATE Templates SET Version = @Version WHERE Id = @Id",
                                CLS_SqlData.Param("@Version", Version), CLS_SqlData.Param("@Id", TemplateId)).ExecuteNonQuery()
                    End If
                    ' Fields are replaced, not merged. The old rows go first and each given field
                    ' gets a fresh row, so stored field Ids change on every save. An empty
                    ' collection leaves the template with no fields.
                    Command(Tran, "DELETE FROM TemplateFields WHERE TemplateId = @TemplateId", CLS_SqlData.Param("@TemplateId", TemplateId)).ExecuteNonQuery()
                    For Each Field In Fields
                        ' Each field's own Id and TemplateId are not written, and the row takes
                        ' the TemplateId of this save. SectionType is a Char and is stored as a
                        ' one-character string.
                        Command(Tran, "INSERT INTO TemplateFields (TemplateId," & FieldColumns & ") VALUES (@TemplateId,@" & FieldColumns.Replace(",", ",@") & ")",
                                CLS_SqlData.Param("@TemplateId", TemplateId), CLS_SqlData.Param("@FieldName", Field.FieldName),
                                CLS_SqlData.Param("@Description", Field.Description), CLS_SqlData.Param("@FieldType", Field.FieldType),
                                CLS_SqlData.Param("@SectionType", CStr(Field.SectionType)), CLS_SqlData.Param("@Length", Field.Length),
                                CLS_SqlData.Param("@IsMandatory", Field.IsMandatory), CLS_SqlData.Param("@TabIndex", Field.TabIndex),
                                CLS_SqlData.Param("@Coord_X", Field.Coord_X), CLS_SqlData.Param("@Coord_Y", Field.Coord_Y),
                                CLS_SqlData.Param("@Width", Field.Width)).ExecuteNonQuery()
                    Next
                    Tran.Commit()
                End Using
            End Using
            Return TemplateId
        End Function

        ''' <summary>
        ''' Fields come back in TabIndex order, each tagged with the requested TemplateId. An
        ''' unknown TemplateId gives an empty collection. CLS_MAESTRA.CreateTab calls this and keeps
        ''' the fields of one SectionType.
        ''' </summary>
        Public Function GetFields(ByVal TemplateId As Integer) As CLS_Template_Field_Collection
            Dim Fields As New CLS_Template_Field_Collection
            For Each Row As DataRow In CLS_SqlData.GetTable(ConnectionString, "SELECT Id," & FieldColumns & " FROM TemplateFields WHERE TemplateId = @TemplateId ORDER BY TabIndex",
                                                            CLS_SqlData.Param("@TemplateId", TemplateId)).Rows
                ' CChar reads SectionType back as the first character of the stored string, which
                ' matches the one-character string that Save writes.
                Fields.Add(New CLS_Template_Fields With {
                    .Id = CInt(Row("Id")), .TemplateId = TemplateId, .FieldName = CStr(Row("FieldName")), .Description = CStr(Row("Description")),
                    .FieldType = CStr(Row("FieldType")), .SectionType = CChar(Row("SectionType")), .Length = CInt(Row("Length")),
                    .IsMandatory = CBool(Row("IsMandatory")), .TabIndex = CInt(Row("TabIndex")), .Coord_X = CInt(Row("Coord_X")),
                    .Coord_Y = CInt(Row("Coord_Y")), .Width = CInt(Row("Width"))})
            Next
            Return Fields
        End Function

        ''' <summary>
        ''' The command is bound to the transaction's own connection and to the transaction itself.
        ''' ADO.NET will not run a command on a connection with a pending transaction unless the
        ''' command's Transaction is set.
        ''' </summary>
        Private Shared Function Command(ByVal Tran As SqlTransaction, ByVal Sql As String, ByVal ParamArray Parameters() As SqlParameter) As SqlCommand
            Dim Cmd As New SqlCommand(Sql, Tran.Connection, Tran)
            Cmd.Parameters.AddRange(Parameters)
            Return Cmd
        End Function

    End Class
End Namespace
