Namespace eBOOK.DataLayer
''' <summary>
''' Table FileFieldAttachment (Schema.sql, eBOOK attachments): one file on one field of one book
''' row, keyed by BookId, SectionType, RowId and FieldName.
''' </summary>
Public Class CLS_FileFieldAttachmentDAO

    ''' <summary>
    ''' All four parts together identify one attachment. Reads, Update and the key Delete share this
    ''' filter, so a change to the key changes them all.
    ''' </summary>
    Private Const KeyFilter As String = " WHERE BookId = @BookId AND SectionType = @SectionType AND RowId = @RowId AND FieldName = @FieldName"

    ''' <summary>
    ''' The constructor fills this from the global configuration when that is set; otherwise the
    ''' caller must assign it before any call.
    ''' </summary>
    Public Property ConnectionString As String

    Public Sub New()
        If PROCNASA.[GLOBAL].CONFIG IsNot Nothing AndAlso String.IsNullOrEmpty(PROCNASA.[GLOBAL].CONFIG.SystemConnectionString) = False Then
            Me.ConnectionString = PROCNASA.[GLOBAL].CONFIG.SystemConnectionString
        End If
    End Sub

    ''' <summary>
    ''' The stored file name for the key, or an empty string when there is none.
    ''' </summary>
    Public Function GetFileName(BookId As Integer, SectionType As String, RowId As Integer, FieldName As String) As String
        ' ToString turns any scalar into text, and a DBNull FileName also becomes an empty string
        ' this way.
        Dim value As Object = CLS_SqlData.ExecuteScalar(ConnectionString, "SELECT FileName FROM FileFieldAttachment" & KeyFilter, KeyParameters(BookId, SectionType, RowId, FieldName))
        If value Is Nothing Then Return String.Empty
        Return value.ToString()
    End Function

    ''' <summary>
    ''' The stored bytes for the key, or Nothing when there is none.
    ''' </summary>
    Public Function GetFileData(BookId As Integer, SectionType As String, RowId As Integer, FieldName As String) As Byte()
        ' DirectCast passes Nothing through unchanged, so no matching row gives Nothing.
        Return DirectCast(CLS_SqlData.ExecuteScalar(ConnectionString, "SELECT FileData FROM FileFieldAttachment" & KeyFilter, KeyParameters(BookId, SectionType, RowId, FieldName)), Byte())
    End Function

    ''' <summary>
    ''' Returns the Id of the new row.
    ''' </summary>
    Public Function Insert(Info As EntityObjects.CLS_FileFieldAttachInfo) As Integer
        ' Id is assigned by the table and returned through SCOPE_IDENTITY in the same batch.
        Dim sql As String = "INSERT INTO FileFieldAttachment (BookId, SectionType, RowId, FieldName, FileName, FileData, FileSize, ContentType, UploadDate, UserInitials) " &
                            "VALUES (@BookId, @SectionType, @RowId, @FieldName, @FileName, @FileData, @FileSize, @ContentType, @UploadDate, @UserInitials); SELECT CAST(SCOPE_IDENTITY() AS INT)"
        Return CInt(CLS_SqlData.ExecuteScalar(ConnectionString, sql, InfoParameters(Info)))
    End Function

    ''' <summary>
    ''' Replaces the file on the row with Info's key (not Info.Id); returns the rows changed.
    ''' </summary>
    Public Function Update(Info As EntityObjects.CLS_FileFieldAttachInfo) As Integer
        ' The key columns appear only in the WHERE filter, so Update never moves a file to another
        ' row or field. FileData is overwritten even when Info has none, unlike
        ' CLS_FileAttach.Update.
        Dim sql As String = "UPDATE FileFieldAttachment SET FileName = @FileName, FileData = @FileData, FileSize = @FileSize, ContentType = @ContentType, " &
                            "UploadDate = @UploadDate, UserInitials = @UserInitials" & KeyFilter
        ' InfoParameters supplies the four key parameters KeyFilter needs as well as the new
        ' values.
        Return CLS_SqlData.ExecuteNonQuery(ConnectionString, sql, InfoParameters(Info))
    End Function

    Public Function Delete(BookId As Integer, SectionType As String, RowId As Integer, FieldName As String) As Integer
        ' Returns the rows removed, so 0 means the key had no attachment.
        Return CLS_SqlData.ExecuteNonQuery(ConnectionString, "DELETE FROM FileFieldAttachment" & KeyFilter, KeyParameters(BookId, SectionType, RowId, FieldName))
    End Function

    Public Function Delete(Id As Integer) As Integer
        ' Deletes by the row's Id instead of the four-part key.
        Return CLS_SqlData.ExecuteNonQuery(ConnectionString, "DELETE FROM FileFieldAttachment WHERE Id = @Id", CLS_SqlData.Param("@Id", Id))
    End Function

    Private Shared Function KeyParameters(BookId As Integer, SectionType As String, RowId As Integer, FieldName As String) As SqlParameter()
        Return {CLS_SqlData.Param("@BookId", BookId),
                CLS_SqlData.Param("@SectionType", SectionType),
                CLS_SqlData.Param("@RowId", RowId),
                CLS_SqlData.Param("@FieldName", FieldName)}
    End Function

    Private Shared Function InfoParameters(Info As EntityObjects.CLS_FileFieldAttachInfo) As SqlParameter()
        ' Starts from the key parameters so Insert and Update bind the same four names KeyFilter
        ' uses.
        Dim parameters = KeyParameters(Info.BookId, Info.SectionType, Info.RowId, Info.FieldName).ToList()
        parameters.Add(CLS_SqlData.Param("@FileName", Info.FileName))
        ' varbinary(max) with DBNull.Value for a Nothing array, so a missing file is stored as
        ' NULL.
        parameters.Add(New SqlParameter("@FileData", SqlDbType.VarBinary, -1) With {.Value = If(CObj(Info.FileData), DBNull.Value)})
        ' FileSize is typed Float explicitly rather than through Param, fixing its SQL type
        ' regardless of the property's .NET type.
        parameters.Add(New SqlParameter("@FileSize", SqlDbType.Float) With {.Value = Info.FileSize})
        parameters.Add(CLS_SqlData.Param("@ContentType", Info.ContentType))
        ' UploadDate is typed DateTime explicitly, like AttachDate in CLS_FileAttach.
        parameters.Add(New SqlParameter("@UploadDate", SqlDbType.DateTime) With {.Value = Info.UploadDate})
        parameters.Add(CLS_SqlData.Param("@UserInitials", Info.UserInitials))
        Return parameters.ToArray()
    End Function

End Class
End Namespace
