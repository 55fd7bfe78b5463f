' Exposes menu option records by delegating each call to a CLS_FILE01 instance created in the
' constructor. The connection string is either given to the constructor or assigned through
' ConnectionString, which forwards it to that instance. Save picks insert or update by Id, and
' GetMenuOption filters on MenuId through FindBy and returns the first match.
Imports LORVAVEX.MINETRA.CoreFoundation.Estuder.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Estuder.EntityObjects
Imports LORVAVEX.EVRERA.Classes

Namespace Estuder.BusinessLayer
Public Class CLS_MENU_FILE
    Private _Handler As CLS_FILE01

    Public Sub New()
        _Handler = New CLS_FILE01()
    End Sub

    Public Sub New(ConnectionString As String)
        _Handler = New CLS_FILE01(ConnectionString)
    End Sub

    Private _ConnectionString As String
    ''' <summary>
    ''' The backing field holds only what was assigned here. A string given to the constructor goes
    ''' straight to the handler, so this getter returns Nothing until the setter runs.
    ''' </summary>
    Public Property ConnectionString() As String
        Get
            Return _ConnectionString
        End Get
        Set(ByVal value As String)
            _ConnectionString = value
            If _Handler IsNot Nothing Then _Handler.ConnectionString = value
        End Set
    End Property

    Public Function GetEntityObject(ByVal Id As Integer, ByVal IncludeFile As Boolean) As CLS_MenuOptionInfo
        Return _Handler.GetEntityObject(Id, IncludeFile)
    End Function

    Public Function Save(ByVal ItemConfig As CLS_MenuOptionInfo) As Integer
        ' An Id of 0 marks a record not yet stored, so it is inserted; any other Id updates it.
        ' The handler's integer result is returned unchanged.
        If ItemConfig.Id = 0 Then
            Return _Handler.Insert(ItemConfig)
        Else
            Return _Handler.Update(ItemConfig)
        End If
    End Function


    Public Function FindBy(ByVal ItemConfig As CLS_MenuOptionInfo, ByVal IncludeFile As Boolean) As List(Of CLS_MenuOptionInfo)
        Return _Handler.FindBy(ItemConfig, IncludeFile)
    End Function
    Public Function GetMenuOption(ByVal MenuId As Integer) As CLS_MenuOptionInfo
        Try
            Dim ItemConfig As New CLS_MenuOptionInfo
            Dim objList As List(Of CLS_MenuOptionInfo)
            ItemConfig.MenuId = MenuId
            objList = FindBy(ItemConfig, False)
            If objList IsNot Nothing Then
                If objList.Count > 0 Then
                    Return objList(0)
                End If
            End If
            ' Reached when FindBy returns Nothing or an empty list. The Catch below wraps it
            ' again, so the caller sees "Exception to get Option Menu(Menu Options No Found)".
            Throw New Exception("Menu Options No Found")

        Catch ex As Exception
            Console.WriteLine(String.Format("Exception to get Option Menu({0})", ex.Message))
            Throw New Exception(String.Format("Exception to get Option Menu({0})", ex.Message))
        End Try
    End Function
    Public Function GetOptionTable() As DataTable
        Return _Handler.GetOptionTable()
    End Function
    Public Function GetOptionTableForUser(ByVal Usuario As CLS_USUARIO) As DataTable
        Return _Handler.GetOptionTableForUSer(Usuario.Iniciales, Usuario.PositionCode, Usuario.GroupCode)
    End Function

    Public Function GetOptionTable(ByVal IncludeFileData As Boolean) As DataTable
        Return _Handler.GetOptionTable(IncludeFileData)
    End Function

End Class
End Namespace
