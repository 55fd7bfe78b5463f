Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.EntityObjects
Imports F = LORVAVEX.MINETRA.CoreFoundation.ABCP.EntityObjects.CLS_PermissionInfo.FieldName

Namespace ABCP.DataLayer
    ''' <summary>
    ''' Permissions, one row each in the Permissions table (Schema.sql), keyed by Id or by system
    ''' (CVESIST) and index (PERMISO).
    ''' </summary>
    Public Class CLS_Permission

        Private Const Table As String = "Permissions"
        Private Const UserDefault As String = "UserDefault"

        Public Property ConnectionString As String

        Public Function GetEntityObject(Id As Integer) As CLS_PermissionInfo
            Return Read(String.Format("SELECT * FROM {0} WHERE {1} = @{1};", Table, F.Id), New Dictionary(Of String, Object) From {{F.Id, Id}})
        End Function

        Public Function GetEntityObject(SystemId As Integer, Index As Integer) As CLS_PermissionInfo
            Return Read(String.Format("SELECT * FROM {0} WHERE {1} = @{1} AND {2} = @{2};", Table, F.SystemId, F.Index), New Dictionary(Of String, Object) From {{F.SystemId, SystemId}, {F.Index, Index}})
        End Function

        Public Function Insert(PermissionInfo As CLS_PermissionInfo) As Integer
            Dim Values = ToValues(PermissionInfo)
            Return CLS_SqlData.ExecuteScalar(ConnectionString, CLS_SqlData.InsertSql(Table, Values, F.Id), Values)
        End Function

        ''' <summary>
        ''' The permission's Id, or 0 when no row has that Id.
        ''' </summary>
        Public Function Update(PermissionInfo As CLS_PermissionInfo) As Integer
            Dim Values = ToValues(PermissionInfo)
            Return If(CLS_SqlData.ExecuteNonQuery(ConnectionString, CLS_SqlData.UpdateSql(Table, Values, F.Id), Values) > 0, PermissionInfo.Id, 0)
        End Function

        ''' <summary>
        ''' Registers the permission a system defines at an index, once: an existing row for that
        ''' system and index is kept. UserDefault tells whether users hold it unless told otherwise.
        ''' Returns the row's Id.
        ''' </summary>
        Public Function CreateSystemPermission(SystemId As Integer, Index As Integer, Description As String, UserDefault As Boolean) As Integer
            Return CLS_SqlData.ExecuteScalar(ConnectionString, String.Format(
                "IF NOT EXISTS (SELECT 1 FROM {0} WHERE {1} = @{1} AND {2} = @{2}) INSERT INTO {0} ({1}, {2}, {3}, {4}) VALUES (@{1}, @{2}, @{3}, @{4}); " &
                "SELECT {5} FROM {0} WHERE {1} = @{1} AND {2} = @{2};", Table, F.SystemId, F.Index, F.Description, CLS_Permission.UserDefault, F.Id),
                New Dictionary(Of String, Object) From {{F.SystemId, SystemId}, {F.Index, Index}, {F.Description, Description}, {CLS_Permission.UserDefault, UserDefault}})
        End Function

        Private Function Read(Sql As String, Values As Dictionary(Of String, Object)) As CLS_PermissionInfo
            For Each Row As DataRow In CLS_SqlData.GetTable(ConnectionString, Sql, Values).Rows
                Return New CLS_PermissionInfo With {.Id = Row(F.Id), .SystemId = Row(F.SystemId), .Index = Row(F.Index), .Description = CLS_SqlData.Value(Row, F.Description)}
            Next
            Return Nothing
        End Function

        Private Shared Function ToValues(Info As CLS_PermissionInfo) As Dictionary(Of String, Object)
            Return New Dictionary(Of String, Object) From {{F.Id, Info.Id}, {F.SystemId, Info.SystemId}, {F.Index, Info.Index}, {F.Description, Info.Description}}
        End Function

    End Class
End Namespace
