Namespace eBOOK.DataLayer
''' <summary>
''' Table FileAttach (Schema.sql, eBOOK attachments): files attached to a program section, keyed by
''' ProgramSec and IdSec; and the Crystal template bytes in dbEf_TempCrystal.
''' </summary>
Public Class CLS_FileAttach

    ''' <summary>
    ''' Column list shared by every read. FileData is left out so listings stay light; SelectList
    ''' appends it only when the bytes are asked for.
    ''' </summary>
    Private Const Columns As String = "Id, FileName, FileSize, AttachDate, ContentType, ProgramSec, IdSec"

    ''' <summary>
    ''' The constructor fills this from the global system configuration when that is set. Otherwise
    ''' it stays Nothing until the caller assigns it, and every query in the class uses it.
    ''' </summary>
    Public Property ConnectionString As String

    Public Sub New()
        ' Both the configuration object and its connection string are checked, so a missing or
        ' empty setting leaves ConnectionString unset instead of failing here.
        If PROCNASA.[GLOBAL].CONFIG IsNot Nothing AndAlso String.IsNullOrEmpty(PROCNASA.[GLOBAL].CONFIG.SystemConnectionString) = False Then
            Me.ConnectionString = PROCNASA.[GLOBAL].CONFIG.SystemConnectionString
        End If
    End Sub

    ''' <summary>
    ''' The first attachment of the section (lowest Id), or Nothing.
    ''' </summary>
    Public Function GetFileAttach(ProgramSec As String, IdSec As Integer, IncludeFileData As Boolean) As EntityObjects.CLS_FileAttachInfo
        ' Passes LastRecord = False, so ORDER BY Id stays ascending and TOP 1 yields the lowest Id
        ' of the section.
        Return GetFileAttach(ProgramSec, IdSec, IncludeFileData, False)
    End Function

    ''' <summary>
    ''' LastRecord picks the newest attachment of the section (highest Id) instead of the first.
    ''' </summary>
    Public Function GetFileAttach(ProgramSec As String, IdSec As Integer, IncludeFileData As Boolean, LastRecord As Boolean) As EntityObjects.CLS_FileAttachInfo
        ' DESC is appended only for LastRecord. Example: a section with rows Id 4, 9 and 12 gives
        ' 4, or 12 when LastRecord is True.
        Dim sql As String = "SELECT TOP 1 " & SelectList(IncludeFileData) & " FROM FileAttach WHERE ProgramSec = @ProgramSec AND IdSec = @IdSec ORDER BY Id" & If(LastRecord, " DESC", "")
        ' The statement returns at most one row, so FirstOrDefault yields that attachment or
        ' Nothing when the section has none.
        Return Query(sql, IncludeFileData, CLS_SqlData.Param("@ProgramSec", ProgramSec), CLS_SqlData.Param("@IdSec", IdSec)).FirstOrDefault()
    End Function

    Public Function GetFileAttach(Id As Integer, IncludeFileData As Boolean) As EntityObjects.CLS_FileAttachInfo
        ' IncludeFileData decides both whether FileData is selected and whether Query reads it;
        ' the two must agree, which SelectList and Query keep by taking the same flag.
        Return Query("SELECT " & SelectList(IncludeFileData) & " FROM FileAttach WHERE Id = @Id", IncludeFileData, CLS_SqlData.Param("@Id", Id)).FirstOrDefault()
    End Function

    Public Function GetFileData(Id As Integer) As Byte()
        ' Reads only the bytes column, without building an attachment object.
        Return ScalarBytes("SELECT FileData FROM FileAttach WHERE Id = @Id", CLS_SqlData.Param("@Id", Id))
    End Function

    Public Function GetFileData(ProgramSec As String, IdSec As Integer, LastRecord As Boolean) As Byte()
        ' Same ordering rule as GetFileAttach: ascending Id picks the first attachment of the
        ' section, DESC with LastRecord the newest.
        Return ScalarBytes("SELECT TOP 1 FileData FROM FileAttach WHERE ProgramSec = @ProgramSec AND IdSec = @IdSec ORDER BY Id" & If(LastRecord, " DESC", ""),
                           CLS_SqlData.Param("@ProgramSec", ProgramSec), CLS_SqlData.Param("@IdSec", IdSec))
    End Function

    ''' <summary>
    ''' Returns the Id of the new row.
    ''' </summary>
    Public Function Insert(Info As EntityObjects.CLS_FileAttachInfo) As Integer
        ' Id is not inserted. The table assigns it, and SCOPE_IDENTITY in the same batch returns
        ' it as the scalar.
        Dim sql As String = "INSERT INTO FileAttach (FileName, FileData, FileSize, AttachDate, ContentType, ProgramSec, IdSec) " &
                            "VALUES (@FileName, @FileData, @FileSize, @AttachDate, @ContentType, @ProgramSec, @IdSec); SELECT CAST(SCOPE_IDENTITY() AS INT)"
        ' InfoParameters carries no @Id, which this statement does not use. A Nothing FileData
        ' goes in as NULL through BytesParameter.
        Return CInt(CLS_SqlData.ExecuteScalar(ConnectionString, sql, InfoParameters(Info)))
    End Function

    ''' <summary>
    ''' Rewrites every column of the row with Info.Id, except that an attachment without FileData (read
    ''' without its bytes) keeps the stored file; returns the rows changed.
    ''' </summary>
    Public Function Update(Info As EntityObjects.CLS_FileAttachInfo) As Integer
        ' COALESCE keeps the stored FileData when @FileData is NULL, which BytesParameter sends
        ' for a Nothing array. Every other column is overwritten, ProgramSec and IdSec included,
        ' so the row can move to another section.
        Dim sql As String = "UPDATE FileAttach SET FileName = @FileName, FileData = COALESCE(@FileData, FileData), FileSize = @FileSize, AttachDate = @AttachDate, " &
                            "ContentType = @ContentType, ProgramSec = @ProgramSec, IdSec = @IdSec WHERE Id = @Id"
        ' @Id is added here rather than in InfoParameters because Insert shares that helper and
        ' has no Id to bind.
        Dim parameters = InfoParameters(Info).ToList()
        parameters.Add(CLS_SqlData.Param("@Id", Info.Id))
        Return CLS_SqlData.ExecuteNonQuery(ConnectionString, sql, parameters.ToArray())
    End Function

    Public Sub Delete(Id As Integer)
        ' Removes the row outright rather than marking it; the count of deleted rows is not
        ' returned.
        CLS_SqlData.ExecuteNonQuery(ConnectionString, "DELETE FROM FileAttach WHERE Id = @Id", CLS_SqlData.Param("@Id", Id))
    End Sub

    ''' <summary>
    ''' Every attachment without its bytes, for a help grid.
    ''' </summary>
    Public Function GetSimpleHelpTable() As DataTable
        Dim table As New DataTable()
        ' Unlike the other reads, this fills a DataTable through a SqlDataAdapter, which opens and
        ' closes the connection itself during Fill.
        Using cn As New SqlConnection(ConnectionString)
            Using da As New SqlDataAdapter("SELECT " & Columns & " FROM FileAttach ORDER BY Id", cn)
                da.Fill(table)
            End Using
        End Using
        Return table
    End Function

    ''' <summary>
    ''' Attachments matching the set members of FileAttach: Id and IdSec when above zero, FileName,
    ''' ContentType and ProgramSec when not empty. Nothing set matches every row.
    ''' </summary>
    Public Function FindBy(FileAttach As EntityObjects.CLS_FileAttachInfo, IncludeFile As Boolean) As List(Of EntityObjects.CLS_FileAttachInfo)
        ' Conditions and their parameters are built in step, so each placeholder in the WHERE text
        ' has exactly one matching parameter.
        Dim where As New List(Of String)
        Dim parameters As New List(Of SqlParameter)
        ' Zero or a negative Id counts as not set, as does an IdSec at or below zero further down.
        If FileAttach.Id > 0 Then where.Add("Id = @Id") : parameters.Add(CLS_SqlData.Param("@Id", FileAttach.Id))
        If Not String.IsNullOrEmpty(FileAttach.FileName) Then where.Add("FileName = @FileName") : parameters.Add(CLS_SqlData.Param("@FileName", FileAttach.FileName))
        If Not String.IsNullOrEmpty(FileAttach.ContentType) Then where.Add("ContentType = @ContentType") : parameters.Add(CLS_SqlData.Param("@ContentType", FileAttach.ContentType))
        If Not String.IsNullOrEmpty(FileAttach.ProgramSec) Then where.Add("ProgramSec = @ProgramSec") : parameters.Add(CLS_SqlData.Param("@ProgramSec", FileAttach.ProgramSec))
        If FileAttach.IdSec > 0 Then where.Add("IdSec = @IdSec") : parameters.Add(CLS_SqlData.Param("@IdSec", FileAttach.IdSec))
        ' With no condition the WHERE clause is dropped. Example: ProgramSec set and IdSec 7 give
        ' WHERE ProgramSec = @ProgramSec AND IdSec = @IdSec, bound to those two values.
        Dim sql As String = "SELECT " & SelectList(IncludeFile) & " FROM FileAttach" &
                            If(where.Count > 0, " WHERE " & String.Join(" AND ", where), "") & " ORDER BY Id"
        Return Query(sql, IncludeFile, parameters.ToArray())
    End Function

    Public Function SimpleHelpFindBy(FileAttach As EntityObjects.CLS_FileAttachInfo) As List(Of EntityObjects.CLS_FileAttachInfo)
        ' Always reads without bytes, since a help list does not need them.
        Return FindBy(FileAttach, False)
    End Function

    ''' <summary>
    ''' Replaces the bytes of one Crystal template; returns the rows changed.
    ''' </summary>
    Public Function UpdatedbEf_TempCrystal(idEf_TemCrystal As Integer, filedata() As Byte) As Integer
        ' Uses the same @FileData parameter as attachments, so a Nothing array writes NULL into
        ' the template row.
        Return CLS_SqlData.ExecuteNonQuery(ConnectionString, "UPDATE dbEf_TempCrystal SET FileData = @FileData WHERE idEf_TemCrystal = @idEf_TemCrystal",
                            BytesParameter(filedata), CLS_SqlData.Param("@idEf_TemCrystal", idEf_TemCrystal))
    End Function

    Private Shared Function SelectList(IncludeFileData As Boolean) As String
        ' Example: False gives the seven names in Columns; True adds FileData as an eighth.
        Return Columns & If(IncludeFileData, ", FileData", "")
    End Function

    Private Shared Function BytesParameter(Data As Byte()) As SqlParameter
        ' Size -1 declares varbinary(max), so files of any length fit. CObj lets If fall back to
        ' DBNull.Value when the array is Nothing.
        Return New SqlParameter("@FileData", SqlDbType.VarBinary, -1) With {.Value = If(CObj(Data), DBNull.Value)}
    End Function

    Private Shared Function InfoParameters(Info As EntityObjects.CLS_FileAttachInfo) As SqlParameter()
        ' SqlClient binds parameters by name, so this order need not match the column order in
        ' Insert or Update.
        Return {CLS_SqlData.Param("@FileName", Info.FileName),
                BytesParameter(Info.FileData),
                CLS_SqlData.Param("@FileSize", Info.FileSize),
                New SqlParameter("@AttachDate", SqlDbType.DateTime) With {.Value = Info.AttachDate},
                CLS_SqlData.Param("@ContentType", Info.ContentType),
                CLS_SqlData.Param("@ProgramSec", Info.ProgramSec),
                CLS_SqlData.Param("@IdSec", Info.IdSec)}
    End Function

    Private Function ScalarBytes(Sql As String, ParamArray Parameters As SqlParameter()) As Byte()
        Return DirectCast(CLS_SqlData.ExecuteScalar(ConnectionString, Sql, Parameters), Byte())
    End Function

    Private Function Query(Sql As String, IncludeFileData As Boolean, ParamArray Parameters As SqlParameter()) As List(Of EntityObjects.CLS_FileAttachInfo)
        Dim list As New List(Of EntityObjects.CLS_FileAttachInfo)
        Using cn As New SqlConnection(ConnectionString)
            Using cmd As New SqlCommand(Sql, cn)
                cmd.Parameters.AddRange(Parameters)
                cn.Open()
                ' Rows are mapped while the reader is open. The connection closes when the Using
                ' blocks end, after the list is complete.
                Using dr As SqlDataReader = cmd.ExecuteReader()
                    While dr.Read()
                        ' Fields are read by name, so any statement passed here must select every
                        ' name in Columns.
                        Dim info As New EntityObjects.CLS_FileAttachInfo With {
                            .Id = CInt(dr("Id")),
                            .FileName = dr("FileName").ToString(),
                            .FileSize = CInt(dr("FileSize")),
                            .AttachDate = CDate(dr("AttachDate")),
                            .ContentType = dr("ContentType").ToString(),
                            .ProgramSec = dr("ProgramSec").ToString(),
                            .IdSec = CInt(dr("IdSec"))}
                        ' FileData is read only when it was selected, since the reader has no such
                        ' column otherwise. A NULL leaves FileData unset on the object.
                        If IncludeFileData AndAlso Not IsDBNull(dr("FileData")) Then info.FileData = DirectCast(dr("FileData"), Byte())
                        list.Add(info)
                    End While
                End Using
            End Using
        End Using
        Return list
    End Function

End Class
End Namespace
