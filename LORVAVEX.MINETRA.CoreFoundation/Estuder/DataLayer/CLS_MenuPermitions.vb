Namespace Estuder.DataLayer
    ''' <summary>
    ''' Who may open each menu item (MENU00), table MenuPermition (Schema.sql): one row per holder
    ''' (Tipo: 0 a user by initials, 1 a position, 2 a group) and menu item.
    ''' </summary>
    Public Class CLS_MenuPermitions

        Private Const UserTipo As Integer = 0
        Private Const PositionTipo As Integer = 1
        Private Const GroupTipo As Integer = 2

        Friend Const MenuColumns As String = "MENU00.Id, MENU00.IdPadre00, MENU00.Claves00, MENU00.Opcion00, MENU00.Descri00, MENU00.Activa00, MENU00.ProgramCode00, MENU00.UniqueName00"

        ''' <summary>
        ''' A user's permission on the menu item MENU00.Id: the user's own row decides, else the row
        ''' of the user's position (@PositionCode), else of the group (@GroupCode); none is 0.
        ''' </summary>
        Friend Const UserPermition As String =
            "CAST(COALESCE((SELECT Permition FROM MenuPermition WHERE Tipo = 0 AND Code = @Initials AND MenuId = MENU00.Id), " &
            "(SELECT Permition FROM MenuPermition WHERE Tipo = 1 AND Code = @PositionCode AND MenuId = MENU00.Id), " &
            "(SELECT Permition FROM MenuPermition WHERE Tipo = 2 AND Code = @GroupCode AND MenuId = MENU00.Id), 0) AS bit)"

        Private Const Upsert As String =
            "UPDATE MenuPermition SET Permition = @Permition WHERE Tipo = @Tipo AND Code = @Code AND MenuId = @MenuId; " &
            "IF @@ROWCOUNT = 0 INSERT INTO MenuPermition (Tipo, Code, MenuId, Permition) VALUES (@Tipo, @Code, @MenuId, @Permition);"

        Public Property ConnectionString As String

        Public Function SaveMenuPermition(Initials As String, ItemId As Integer, Permition As Boolean) As Boolean
            Return Save(UserTipo, Initials, ItemId, Permition)
        End Function

        Public Function SavePositionMenuPermition(PositionCode As String, ItemId As Integer, Permition As Boolean) As Boolean
            Return Save(PositionTipo, PositionCode, ItemId, Permition)
        End Function

        Public Function SaveGroupMenuPermition(GroupCode As String, ItemId As Integer, Permition As Boolean) As Boolean
            Return Save(GroupTipo, GroupCode, ItemId, Permition)
        End Function

        ''' <summary>
        ''' Writes the Permition of every row of Data (as the GetMenuPermition... tables give it: menu
        ''' item Id and Permition) for the holder Code of kind tipo, in one transaction.
        ''' </summary>
        Public Function SaveMenuPermition(Code As String, Data As DataTable, tipo As Integer) As Boolean
            Using Connection As New SqlClient.SqlConnection(ConnectionString)
                Connection.Open()
                Using Transaction = Connection.BeginTransaction()
                    For Each Row As DataRow In Data.Rows
                        CLS_SqlData.NewCommand(Connection, Upsert, Values(tipo, Code, Row(EntityObjects.CLS_MenuInfo.FieldName.Id), CBool(Row("Permition"))), Transaction).ExecuteNonQuery()
                    Next
                    Transaction.Commit()
                End Using
            End Using
            Return True
        End Function

        ''' <summary>
        ''' Every menu item with the user's own Permition (0 where the user has no row).
        ''' </summary>
        Public Function GetMenuPermitionsByUser(Initials As String) As DataTable
            Return GetMenuPermitions(UserTipo, Initials)
        End Function

        Public Function GetMenuPermitionByPositionCode(PositionCode As String) As DataTable
            Return GetMenuPermitions(PositionTipo, PositionCode)
        End Function

        Public Function GetMenuPermitionByGroupCode(GroupCode As String) As DataTable
            Return GetMenuPermitions(GroupTipo, GroupCode)
        End Function

        ''' <summary>
        ''' The permission rows that bear on the user: its own, its position's and its group's.
        ''' </summary>
        Public Function GetAllUserPermitions(Initials As String, PositionCode As String, GroupCode As String) As DataTable
            Return CLS_SqlData.GetTable(ConnectionString, "SELECT Tipo, Code, MenuId, Permition FROM MenuPermition " &
                                        "WHERE (Tipo = 0 AND Code = @Initials) OR (Tipo = 1 AND Code = @PositionCode) OR (Tipo = 2 AND Code = @GroupCode) ORDER BY MenuId, Tipo;",
                                        UserValues(Initials, PositionCode, GroupCode))
        End Function

        ''' <summary>
        ''' Every menu item with the Permition that holds for the user (see UserPermition).
        ''' </summary>
        Public Function GetAllUserPermitionsv2(Initials As String, PositionCode As String, GroupCode As String) As DataTable
            Return CLS_SqlData.GetTable(ConnectionString, "SELECT " & MenuColumns & ", " & UserPermition & " AS Permition FROM MENU00 ORDER BY MENU00.IdPadre00, MENU00.Id;",
                                        UserValues(Initials, PositionCode, GroupCode))
        End Function

        ''' <summary>
        ''' The active menu items the user may open.
        ''' </summary>
        Public Function GetAllUserPermitionsMenu(Initials As String, PositionCode As String, GroupCode As String) As DataTable
            Return CLS_SqlData.GetTable(ConnectionString, "SELECT " & MenuColumns & " FROM MENU00 WHERE MENU00.Activa00 = 1 AND " & UserPermition & " = 1 ORDER BY MENU00.IdPadre00, MENU00.Id;",
                                        UserValues(Initials, PositionCode, GroupCode))
        End Function

        ''' <summary>
        ''' Grants the user every menu item.
        ''' </summary>
        Public Function ActivateMenuForUser(Initials As String) As Boolean
            CLS_SqlData.ExecuteNonQuery(ConnectionString, "UPDATE MenuPermition SET Permition = 1 WHERE Tipo = @Tipo AND Code = @Code; " &
                                        "INSERT INTO MenuPermition (Tipo, Code, MenuId, Permition) SELECT @Tipo, @Code, Id, 1 FROM MENU00 " &
                                        "WHERE Id NOT IN (SELECT MenuId FROM MenuPermition WHERE Tipo = @Tipo AND Code = @Code);",
                                        New Dictionary(Of String, Object) From {{"Tipo", UserTipo}, {"Code", Initials}})
            Return True
        End Function

        Public Function GetMenuAll() As DataTable
            Return CLS_SqlData.GetTable(ConnectionString, "SELECT " & MenuColumns & " FROM MENU00 ORDER BY MENU00.IdPadre00, MENU00.Id;", New Dictionary(Of String, Object))
        End Function

        Friend Shared Function UserValues(Initials As String, PositionCode As String, GroupCode As String) As Dictionary(Of String, Object)
            Return New Dictionary(Of String, Object) From {{"Initials", Initials}, {"PositionCode", PositionCode}, {"GroupCode", GroupCode}}
        End Function

        Private Function GetMenuPermitions(Tipo As Integer, Code As String) As DataTable
            Return CLS_SqlData.GetTable(ConnectionString, "SELECT " & MenuColumns & ", CAST(COALESCE(MenuPermition.Permition, 0) AS bit) AS Permition FROM MENU00 " &
                                        "LEFT JOIN MenuPermition ON MenuPermition.MenuId = MENU00.Id AND MenuPermition.Tipo = @Tipo AND MenuPermition.Code = @Code ORDER BY MENU00.IdPadre00, MENU00.Id;",
                                        New Dictionary(Of String, Object) From {{"Tipo", Tipo}, {"Code", Code}})
        End Function

        Private Function Save(Tipo As Integer, Code As String, MenuId As Integer, Permition As Boolean) As Boolean
            Return CLS_SqlData.ExecuteNonQuery(ConnectionString, Upsert, Values(Tipo, Code, MenuId, Permition)) > 0
        End Function

        Private Shared Function Values(Tipo As Integer, Code As String, MenuId As Integer, Permition As Boolean) As Dictionary(Of String, Object)
            Return New Dictionary(Of String, Object) From {{"Tipo", Tipo}, {"Code", Code}, {"MenuId", MenuId}, {"Permition", Permition}}
        End Function

    End Class
End Namespace
