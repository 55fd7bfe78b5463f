Namespace Estuder.DataLayer
    ''' <summary>
    ''' Option types, table EXEC02 (Schema.sql).
    ''' </summary>
    Public Class CLS_EXEC02

        ''' <summary>
        ''' The column list every query here selects; Find reads these same four columns back, so a
        ''' column added here also has to be mapped in Find.
        ''' </summary>
        Private Const Columns As String = "Id, tipo02, ruta02, icon02"

        ''' <summary>
        ''' Handed to CLS_SqlData on every call and never checked here, so it must be set before any
        ''' query, either through this property or the second constructor.
        ''' </summary>
        Public Property ConnectionString As String

        Public Sub New()
        End Sub

        Public Sub New(ConnectionString As String)
            Me.ConnectionString = ConnectionString
        End Sub

        ''' <summary>
        ''' Nothing when there is no such option type.
        ''' </summary>
        Public Function GetEntityObject(Id As Integer) As EntityObjects.CLS_OptionTypeInfo
            ' Find builds the whole list of matching rows; FirstOrDefault then gives its first
            ' element, or Nothing when the list is empty.
            Return Find("SELECT " & Columns & " FROM EXEC02 WHERE Id = @Id;", New Dictionary(Of String, Object) From {{"Id", Id}}).FirstOrDefault()
        End Function

        Public Function GetEntityObject(OptionType As String) As EntityObjects.CLS_OptionTypeInfo
            ' If several rows share the same tipo02, only the first row the query returns is used.
            Return Find("SELECT " & Columns & " FROM EXEC02 WHERE tipo02 = @tipo02;", New Dictionary(Of String, Object) From {{"tipo02", OptionType}}).FirstOrDefault()
        End Function

        ''' <summary>
        ''' 0 when there is no such option type.
        ''' </summary>
        Public Function GetId(OptionType As String) As Integer
            ' ExecuteScalar yields the Id of the first matching row, or Nothing when no row
            ' matches.
            Dim Id = CLS_SqlData.ExecuteScalar(ConnectionString, "SELECT Id FROM EXEC02 WHERE tipo02 = @tipo02;", New Dictionary(Of String, Object) From {{"tipo02", OptionType}})
            ' Nothing maps to 0; any other value is converted to Integer on return.
            Return If(Id Is Nothing, 0, Id)
        End Function

        Public Function GetOptionTypeTable() As DataTable
            ' The query takes no parameters, so an empty dictionary is passed; rows come back
            ' sorted by tipo02.
            Return CLS_SqlData.GetTable(ConnectionString, "SELECT " & Columns & " FROM EXEC02 ORDER BY tipo02;", New Dictionary(Of String, Object))
        End Function

        ''' <summary>
        ''' Returns the new Id.
        ''' </summary>
        Public Function Insert(Info As EntityObjects.CLS_OptionTypeInfo) As Integer
            ' The batch inserts the row and then selects SCOPE_IDENTITY() cast to int, so the
            ' scalar is the identity of this insert. The Id entry in Values is not used by the
            ' INSERT.
            Return CLS_SqlData.ExecuteScalar(ConnectionString, "INSERT INTO EXEC02 (tipo02, ruta02, icon02) VALUES (@tipo02, @ruta02, @icon02); SELECT CAST(SCOPE_IDENTITY() AS int);", Values(Info))
        End Function

        ''' <summary>
        ''' Returns the number of rows written.
        ''' </summary>
        Public Function Update(Info As EntityObjects.CLS_OptionTypeInfo) As Integer
            ' The row is chosen by the Id entry of Values, so Info.Id must hold the stored Id;
            ' with no match, 0 rows are written.
            Return CLS_SqlData.ExecuteNonQuery(ConnectionString, "UPDATE EXEC02 SET tipo02 = @tipo02, ruta02 = @ruta02, icon02 = @icon02 WHERE Id = @Id;", Values(Info))
        End Function

        ''' <summary>
        ''' Matches on Id and on the name where they are set (not 0, not empty).
        ''' </summary>
        Public Function FindBy(Info As EntityObjects.CLS_OptionTypeInfo) As List(Of EntityObjects.CLS_OptionTypeInfo)
            ' A Nothing OptionType becomes "" and so imposes no filter. For example, Id 0 with
            ' OptionType Nothing returns every option type, and Id 5 with OptionType Nothing
            ' returns at most the row with Id 5.
            Return Find("SELECT " & Columns & " FROM EXEC02 WHERE (@Id = 0 OR Id = @Id) AND (@tipo02 = '' OR tipo02 = @tipo02) ORDER BY tipo02;",
                        New Dictionary(Of String, Object) From {{"Id", Info.Id}, {"tipo02", If(Info.OptionType, "")}})
        End Function

        Private Function Values(Info As EntityObjects.CLS_OptionTypeInfo) As Dictionary(Of String, Object)
            ' One dictionary serves both Insert and Update; the keys are the SQL parameter names
            ' without the @ sign.
            Return New Dictionary(Of String, Object) From {{"Id", Info.Id}, {"tipo02", Info.OptionType}, {"ruta02", Info.Path}, {"icon02", Info.Icon}}
        End Function

        Private Function Find(Sql As String, Values As Dictionary(Of String, Object)) As List(Of EntityObjects.CLS_OptionTypeInfo)
            Dim List As New List(Of EntityObjects.CLS_OptionTypeInfo)
            ' Id is read straight from the row and converted on assignment, while the other three
            ' columns go through CLS_SqlData.Value.
            For Each Row As DataRow In CLS_SqlData.GetTable(ConnectionString, Sql, Values).Rows
                List.Add(New EntityObjects.CLS_OptionTypeInfo() With {
                    .Id = Row(EntityObjects.CLS_OptionTypeInfo.FieldName.Id),
                    .OptionType = CLS_SqlData.Value(Row, EntityObjects.CLS_OptionTypeInfo.FieldName.Name),
                    .Path = CLS_SqlData.Value(Row, EntityObjects.CLS_OptionTypeInfo.FieldName.Path),
                    .Icon = CLS_SqlData.Value(Row, EntityObjects.CLS_OptionTypeInfo.FieldName.IconPath)})
            Next
            Return List
        End Function

    End Class
End Namespace
