' Passes module variable inserts, updates, deletes, searches and help-table queries straight to a
' CLS_ModuleVariablesDAL instance, adding no logic of its own. That instance is created with the
' object, and the connection string reaches it only through the ConnectionString setter.
Imports LORVAVEX.MINETRA.CoreFoundation.Estuder.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Estuder.DataLayer
Namespace Estuder.BusinessLayer
Public Class CLS_ModuleVariablesBAL
    Private _ConnectionString As String
    Public Property ConnectionString() As String
        Get
            Return _ConnectionString
        End Get
        Set(ByVal value As String)
            _ConnectionString = value
            If _Handler IsNot Nothing Then
                _Handler.ConnectionString = _ConnectionString
            End If
        End Set
    End Property
    ''' <summary>
    ''' Created by the field initializer before any caller can use the object, and nothing here sets
    ''' it to Nothing, so the setter's null check always finds an instance.
    ''' </summary>
    Private _Handler As New CLS_ModuleVariablesDAL

    Public Function Insert(ByVal ModuleVariablesInfo As CLS_ModuleVariablesInfo) As Integer
        Return _Handler.Insert(ModuleVariablesInfo)
    End Function
    Public Function Update(ByVal ModuleVariablesInfo As CLS_ModuleVariablesInfo) As Integer
        Return _Handler.Update(ModuleVariablesInfo)
    End Function
    Public Function Delete(ByVal ModuleVarianlesInfo As CLS_ModuleVariablesInfo) As Integer
        Return _Handler.Delete(ModuleVarianlesInfo)
    End Function

    ''' <summary>
    ''' Returns an array of matches, where the other business classes return a List.
    ''' </summary>
    Public Function findBy(ByVal Var As CLS_ModuleVariablesInfo) As CLS_ModuleVariablesInfo()
        Return _Handler.findBy(Var)
    End Function
    Public Function GetSimpleHelpTable() As DataTable
        Return _Handler.GetSimpleHelpTable()
    End Function

    Public Function GetSimpleHelpTable(ByVal OptionType As String) As DataTable
        Return _Handler.GetSimpleHelpTable(OptionType)
    End Function

End Class
End Namespace
