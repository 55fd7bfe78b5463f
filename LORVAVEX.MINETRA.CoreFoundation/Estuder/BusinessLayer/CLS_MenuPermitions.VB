Imports LORVAVEX.MINETRA.CoreFoundation.Estuder.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Estuder.EntityObjects

Namespace Estuder.BusinessLayer
Public Class CLS_MenuPermitions
    Private _Handler As New DataLayer.CLS_MenuPermitions
    Public Property ConnectionString As String
        Get
            Return _Handler.ConnectionString
        End Get
        Set(value As String)
            _Handler.ConnectionString = value
        End Set
    End Property
    Public Function SaveMenuPermition(Initials As String, ItemId As Integer, Permition As Boolean) As Boolean
        Return _Handler.SaveMenuPermition(Initials, ItemId, Permition)
    End Function
    Public Function SaveMenuPermitionTipo(Initials As String, Data As DataTable, tipo As Integer) As Boolean
        Return _Handler.SaveMenuPermition(Initials, Data, tipo)
    End Function
    Public Function SavePositionMenuPermition(PositionCode As String, ItemId As Integer, Permition As Boolean) As Boolean
        Return _Handler.SavePositionMenuPermition(PositionCode, ItemId, Permition)
    End Function

    Public Function SaveGroupMenuPermition(GroupCode As String, ItemId As Integer, Permition As Boolean) As Boolean
        Return _Handler.SaveGroupMenuPermition(GroupCode, ItemId, Permition)
    End Function

    Public Function GetMenuPermitionsByUser(Initials As String) As DataTable
        Return _Handler.GetMenuPermitionsByUser(Initials)
    End Function
    Public Function GetMenuPermitionByPositionCode(PositionCode As String) As DataTable
        Return _Handler.GetMenuPermitionByPositionCode(PositionCode)
    End Function

    Public Function GetMenuPermitionByGroupCode(GroupCode As String) As DataTable
        Return _Handler.GetMenuPermitionByGroupCode(GroupCode)
    End Function

    Public Function GetAllUserPermitions(Initials As String, PositionCode As String, GroupCode As String) As DataTable
        Return _Handler.GetAllUserPermitions(Initials, PositionCode, GroupCode)
    End Function
    Public Function GetAllUserPermitionsV2(Initials As String, PositionCode As String, GroupCode As String) As DataTable
        Return _Handler.GetAllUserPermitionsv2(Initials, PositionCode, GroupCode)
    End Function

    Public Function GetAllUserPermitionsMenu(Initials As String, PositionCode As String, GroupCode As String) As DataTable
        Return _Handler.GetAllUserPermitionsMenu(Initials, PositionCode, GroupCode)
    End Function

    Public Function ActivateMenuForUser(ByVal Initials As String) As Boolean
        Return _Handler.ActivateMenuForUser(Initials)
    End Function
    Public Function GetMenuAll() As DataTable
        Return _Handler.GetMenuAll
    End Function
End Class
End Namespace
