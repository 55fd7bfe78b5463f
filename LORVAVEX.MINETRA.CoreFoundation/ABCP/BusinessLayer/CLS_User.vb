Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.EntityObjects

Namespace ABCP.BusinessLayer
    Public Class CLS_User

        Dim DataObject As New DataLayer.CLS_User

        Public Property ConnectionString As String
            Get
                Return DataObject.ConnectionString
            End Get
            Set(value As String)
                DataObject.ConnectionString = value
            End Set
        End Property

        ''' <summary>
        ''' Passes straight to the data layer. The message business layer builds a new CLS_User with
        ''' its own connection string and takes a Nothing result as "no mail to send".
        ''' </summary>
        Public Function GetEntityObject(Id As Integer) As CLS_UserInfo
            Return DataObject.GetEntityObject(Id)
        End Function

    End Class
End Namespace
