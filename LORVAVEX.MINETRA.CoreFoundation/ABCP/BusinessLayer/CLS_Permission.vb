' Business wrapper over a per-instance DataLayer.CLS_Permission that loads permissions by id or by
' system and index, saves them, and creates system permissions. ConnectionString forwards to the
' data object, and every call delegates to it.
Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.EntityObjects

Namespace ABCP.BusinessLayer
    Public Class CLS_Permission

#Region "DataObject"
        Dim DataObject As New DataLayer.CLS_Permission
#End Region

#Region "MainData"

        Public Property ConnectionString As String
            Get
                Return DataObject.ConnectionString
            End Get
            Set(value As String)
                DataObject.ConnectionString = value
            End Set
        End Property

#End Region

#Region "Query Methods"

        Public Function GetEntityObject(Id As Integer) As CLS_PermissionInfo
            Return DataObject.GetEntityObject(Id)
        End Function

        ''' <summary>
        ''' Looks a permission up by its owning system and its index within that system instead of
        ''' by record id.
        ''' </summary>
        Public Function GetEntityObject(SystemId As Integer, Index As Integer) As CLS_PermissionInfo
            Return DataObject.GetEntityObject(SystemId, Index)
        End Function

        ''' <summary>
        ''' Id 0 selects Insert and any other id selects Update, and whichever result the data layer
        ''' gives is returned as is.
        ''' </summary>
        Public Function Save(PermissionInfo As CLS_PermissionInfo) As Integer
            Try
                If PermissionInfo IsNot Nothing Then
                    If PermissionInfo.Id = 0 Then
                        Return DataObject.Insert(PermissionInfo)
                    Else
                        Return DataObject.Update(PermissionInfo)
                    End If
                Else
                    Throw New Exception("No se puede comprobar configuraci?- de un objeto nulo")
                End If
            Catch ex As Exception
                Dim mensaje = String.Format("Se ha producido un error al salvar : {0}", ex.Message)
                Console.WriteLine(mensaje)
                Throw New Exception(mensaje)
            End Try
        End Function

#End Region

#Region "Other Methods"

        Public Function CreateSystemPermission(SystemId As Integer, Index As Integer, Description As String, UserDefault As Boolean) As Integer
            Return DataObject.CreateSystemPermission(SystemId, Index, Description, UserDefault)
        End Function
#End Region

    End Class

End Namespace
