' Plain data holder for one user account's attributes, such as logon names, display names and
' timestamps; it has no logic, so each value is whatever the filling code sets.
Namespace EntityObjects

    Public Class CLS_ADUser_Info

#Region "Variables"

#End Region

#Region "Propiedades"

        Public Property Enabled As Boolean
        Public Property Guid As Guid
        Public Property SamAccountName As String
        Public Property UserPrincipalName As String
        Public Property Name As String
        Public Property GivenName As String
        Public Property Surname As String
        Public Property DisplayName As String
        Public Property Description As String
        ''' <summary>
        ''' Unassigned DateTime properties keep DateTime.MinValue rather than Nothing.
        ''' </summary>
        Public Property WhenCreated As DateTime
        Public Property WhenChanged As DateTime
        Public Property LastLogon As DateTime

#End Region

#Region "Constructor"

#End Region

#Region "Métodos"

#End Region

#Region "Eventos"

#End Region

    End Class

End Namespace
