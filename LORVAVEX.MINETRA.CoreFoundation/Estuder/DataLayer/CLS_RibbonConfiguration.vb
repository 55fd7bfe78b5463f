Namespace Estuder.DataLayer
    ''' <summary>
    ''' Ribbon pages (ItemType 0), their groups (1) and items (2, each opening a menu item of MENU00),
    ''' table RibbonConfiguration (Schema.sql), on GLOBAL.CONFIG.SystemConnectionString.
    ''' </summary>
    Public Class CLS_RibbonConfiguration

        Private Const Columns As String = "Id, ParentId, Description, MenuOptionId, ChildOrder, ItemType, ProgramCode"

        Private ReadOnly Property ConnectionString As String
            Get
                If PROCNASA.[GLOBAL].CONFIG IsNot Nothing Then Return PROCNASA.[GLOBAL].CONFIG.SystemConnectionString
                Return Nothing
            End Get
        End Property

        Public Function GetSimpleTable() As DataTable
            Return CLS_SqlData.GetTable(ConnectionString, "SELECT " & Columns & " FROM RibbonConfiguration ORDER BY ParentId, ChildOrder;", New Dictionary(Of String, Object))
        End Function

        ''' <summary>
        ''' The menu items no ribbon item opens yet.
        ''' </summary>
        Public Function GetUnassignedOptionMenu() As DataTable
            Return CLS_SqlData.GetTable(ConnectionString, "SELECT Id, Opcion00, ProgramCode00 FROM MENU00 " &
                                        "WHERE Id NOT IN (SELECT MenuOptionId FROM RibbonConfiguration WHERE MenuOptionId IS NOT NULL) ORDER BY Opcion00;", New Dictionary(Of String, Object))
        End Function

        ''' <summary>
        ''' Every menu item: Id, then its name (the columns CLS_RibbonConfiguration.GetMenuOptionId reads).
        ''' </summary>
        Public Function GetOptionMenu() As DataTable
            Return CLS_SqlData.GetTable(ConnectionString, "SELECT Id, Opcion00, ProgramCode00 FROM MENU00 ORDER BY Opcion00;", New Dictionary(Of String, Object))
        End Function

        ''' <summary>
        ''' The Id of the menu item of that name and program, 0 when there is none.
        ''' </summary>
        Public Function GetOptionMenu(OptionName As String, ProgramCode As String) As Integer
            Return ScalarInteger("SELECT TOP 1 Id FROM MENU00 WHERE Opcion00 = @Opcion00 AND (ProgramCode00 = @ProgramCode00 OR (@ProgramCode00 IS NULL AND ProgramCode00 IS NULL)) ORDER BY Id;",
                                 New Dictionary(Of String, Object) From {{"Opcion00", OptionName}, {"ProgramCode00", ProgramCode}})
        End Function

        Public Function PageAlreadyExists(PageName As String) As Boolean
            Return ScalarInteger("SELECT COUNT(*) FROM RibbonConfiguration WHERE ItemType = 0 AND Description = @Description;",
                                 New Dictionary(Of String, Object) From {{"Description", PageName}}) > 0
        End Function

        ''' <summary>
        ''' An item, with the menu item it opens. Returns the new Id.
        ''' </summary>
        Public Function InsertChild(Info As EntityObjects.CLS_RibbonConfigurationInfo) As Integer
            Return ScalarInteger("INSERT INTO RibbonConfiguration (ParentId, Description, MenuOptionId, ChildOrder, ItemType, ProgramCode) " &
                                 "VALUES (@ParentId, @Description, @MenuOptionId, @ChildOrder, @ItemType, @ProgramCode); SELECT CAST(SCOPE_IDENTITY() AS int);", Values(Info))
        End Function

        ''' <summary>
        ''' A page or group (no menu item). Returns the new Id.
        ''' </summary>
        Public Function InsertParent(Info As EntityObjects.CLS_RibbonConfigurationInfo) As Integer
            Return ScalarInteger("INSERT INTO RibbonConfiguration (ParentId, Description, ChildOrder, ItemType, ProgramCode) " &
                                 "VALUES (@ParentId, @Description, @ChildOrder, @ItemType, @ProgramCode); SELECT CAST(SCOPE_IDENTITY() AS int);", Values(Info))
        End Function

        ''' <summary>
        ''' UpdateParent and UpdateChild return the number of rows written.
        ''' </summary>
        Public Function UpdateParent(Info As EntityObjects.CLS_RibbonConfigurationInfo) As Integer
            Return CLS_SqlData.ExecuteNonQuery(ConnectionString, "UPDATE RibbonConfiguration SET ParentId = @ParentId, Description = @Description, ChildOrder = @ChildOrder, " &
                                               "ItemType = @ItemType, ProgramCode = @ProgramCode WHERE Id = @Id;", Values(Info))
        End Function

        Public Function UpdateChild(Info As EntityObjects.CLS_RibbonConfigurationInfo) As Integer
            Return CLS_SqlData.ExecuteNonQuery(ConnectionString, "UPDATE RibbonConfiguration SET ParentId = @ParentId, Description = @Description, MenuOptionId = @MenuOptionId, " &
                                               "ChildOrder = @ChildOrder, ItemType = @ItemType, ProgramCode = @ProgramCode WHERE Id = @Id;", Values(Info))
        End Function

        ''' <summary>
        ''' The page of that name (of that program, when given), its groups and their items.
        ''' </summary>
        Public Function GetPageConfiguration(PageName As String, ProgramCode As String) As DataTable
            Return CLS_SqlData.GetTable(ConnectionString, "WITH Page AS (SELECT Id FROM RibbonConfiguration WHERE ItemType = 0 AND Description = @Description " &
                                        "AND (@ProgramCode IS NULL OR ProgramCode = @ProgramCode)), Grp AS (SELECT Id FROM RibbonConfiguration WHERE ParentId IN (SELECT Id FROM Page)) " &
                                        "SELECT " & Columns & " FROM RibbonConfiguration WHERE Id IN (SELECT Id FROM Page) OR ParentId IN (SELECT Id FROM Page) " &
                                        "OR ParentId IN (SELECT Id FROM Grp) ORDER BY ItemType, ParentId, ChildOrder;",
                                        New Dictionary(Of String, Object) From {{"Description", PageName}, {"ProgramCode", ProgramCode}})
        End Function

        ''' <summary>
        ''' The Id of the element of that program, type, name and parent; 0 when there is none.
        ''' </summary>
        Public Function RibbonGetElementId(ProgramCode As String, ItemType As Integer, Description As String, ParentId As Integer) As Integer
            Return ScalarInteger("SELECT TOP 1 Id FROM RibbonConfiguration WHERE (ProgramCode = @ProgramCode OR (@ProgramCode IS NULL AND ProgramCode IS NULL)) AND ItemType = @ItemType " &
                                 "AND Description = @Description AND ParentId = @ParentId ORDER BY Id;",
                                 New Dictionary(Of String, Object) From {{"ProgramCode", ProgramCode}, {"ItemType", ItemType}, {"Description", Description}, {"ParentId", ParentId}})
        End Function

        ''' <summary>
        ''' The column FieldName of the element; Nothing when it is NULL or there is no such element.
        ''' </summary>
        Public Function RibbonGetFieldValue(Id As Integer, FieldName As String) As Object
            Dim Table = CLS_SqlData.GetTable(ConnectionString, "SELECT " & Columns & " FROM RibbonConfiguration WHERE Id = @Id;", New Dictionary(Of String, Object) From {{"Id", Id}})
            If Table.Rows.Count = 0 Then Return Nothing
            Return CLS_SqlData.Value(Table.Rows(0), FieldName)
        End Function

        Public Sub RibbonUpdateOrder(Id As Integer, Order As Integer)
            CLS_SqlData.ExecuteNonQuery(ConnectionString, "UPDATE RibbonConfiguration SET ChildOrder = @ChildOrder WHERE Id = @Id;",
                                        New Dictionary(Of String, Object) From {{"Id", Id}, {"ChildOrder", Order}})
        End Sub

        ''' <summary>
        ''' Deletes the page's groups that hold no item.
        ''' </summary>
        Public Sub RibbonRemoveEmptyGroups(PageId As Integer)
            CLS_SqlData.ExecuteNonQuery(ConnectionString, "DELETE FROM RibbonConfiguration WHERE ItemType = 1 AND ParentId = @ParentId " &
                                        "AND Id NOT IN (SELECT ParentId FROM RibbonConfiguration);", New Dictionary(Of String, Object) From {{"ParentId", PageId}})
        End Sub

        ''' <summary>
        ''' Deletes the group's items whose name is not in CurrentOptionsList (all of them when it is
        ''' Nothing or empty).
        ''' </summary>
        Public Sub RibbonRemoveMissingItems(GroupId As Integer, CurrentOptionsList As List(Of String))
            Dim Values As New Dictionary(Of String, Object) From {{"ParentId", GroupId}}
            Dim Sql = "DELETE FROM RibbonConfiguration WHERE ItemType = 2 AND ParentId = @ParentId"
            If CurrentOptionsList IsNot Nothing AndAlso CurrentOptionsList.Count > 0 Then
                Sql &= " AND Description NOT IN (" & CLS_SqlData.InList("Description", CurrentOptionsList, Values) & ")"
            End If
            CLS_SqlData.ExecuteNonQuery(ConnectionString, Sql & ";", Values)
        End Sub

        ''' <summary>
        ''' Gives the page's groups the program code.
        ''' </summary>
        Public Sub RibbonFixGroupProgramCode(PageId As Integer, ProgramCode As String)
            CLS_SqlData.ExecuteNonQuery(ConnectionString, "UPDATE RibbonConfiguration SET ProgramCode = @ProgramCode WHERE ItemType = 1 AND ParentId = @ParentId;",
                                        New Dictionary(Of String, Object) From {{"ParentId", PageId}, {"ProgramCode", ProgramCode}})
        End Sub

        ''' <summary>
        ''' Throws when there is no such element.
        ''' </summary>
        Public Function RibbonGetElementById(Id As Integer) As EntityObjects.CLS_RibbonConfigurationInfo
            Dim Row = CLS_SqlData.GetTable(ConnectionString, "SELECT " & Columns & " FROM RibbonConfiguration WHERE Id = @Id;", New Dictionary(Of String, Object) From {{"Id", Id}}).Rows(0)
            Return New EntityObjects.CLS_RibbonConfigurationInfo() With {
                .Id = Row(EntityObjects.CLS_RibbonConfigurationInfo.FieldName.Id),
                .ParentId = Row(EntityObjects.CLS_RibbonConfigurationInfo.FieldName.ParentId),
                .Descripcion = CLS_SqlData.Value(Row, EntityObjects.CLS_RibbonConfigurationInfo.FieldName.Description),
                .MenuOptionId = If(CLS_SqlData.Value(Row, EntityObjects.CLS_RibbonConfigurationInfo.FieldName.MenuOptionId), 0),
                .Order = Row("ChildOrder"),
                .ItemType = Row(EntityObjects.CLS_RibbonConfigurationInfo.FieldName.ItemType),
                .ProgramCode = CLS_SqlData.Value(Row, EntityObjects.CLS_RibbonConfigurationInfo.FieldName.ProgramCode)}
        End Function

        ''' <summary>
        ''' The program code of the element; Nothing when there is none.
        ''' </summary>
        Public Function FindProgramCodeItem(ItemId As Integer) As String
            Return CLS_SqlData.ExecuteScalar(ConnectionString, "SELECT ProgramCode FROM RibbonConfiguration WHERE Id = @Id;", New Dictionary(Of String, Object) From {{"Id", ItemId}})
        End Function

        Public Sub RibbonRemoveItems(ListItems As List(Of Integer))
            Dim Values As New Dictionary(Of String, Object)
            CLS_SqlData.ExecuteNonQuery(ConnectionString, "DELETE FROM RibbonConfiguration WHERE Id IN (" & CLS_SqlData.InList("Id", ListItems, Values) & ");", Values)
        End Sub

        ''' <summary>
        ''' Deletes the listed elements that belong to the program.
        ''' </summary>
        Public Sub RibbonRemoveItems(ProgramCode As String, ListItems As List(Of Integer))
            Dim Values As New Dictionary(Of String, Object) From {{"ProgramCode", ProgramCode}}
            CLS_SqlData.ExecuteNonQuery(ConnectionString, "DELETE FROM RibbonConfiguration WHERE ProgramCode = @ProgramCode AND Id IN (" &
                                        CLS_SqlData.InList("Id", ListItems, Values) & ");", Values)
        End Sub

        ''' <summary>
        ''' Deletes the groups that hold no item, then the pages left without groups.
        ''' </summary>
        Public Sub RibbonRemoveEmtyPagesAndGroups()
            CLS_SqlData.ExecuteNonQuery(ConnectionString, "DELETE FROM RibbonConfiguration WHERE ItemType = 1 AND Id NOT IN (SELECT ParentId FROM RibbonConfiguration); " &
                                        "DELETE FROM RibbonConfiguration WHERE ItemType = 0 AND Id NOT IN (SELECT ParentId FROM RibbonConfiguration);", New Dictionary(Of String, Object))
        End Sub

        Private Function ScalarInteger(Sql As String, Values As Dictionary(Of String, Object)) As Integer
            Dim Result = CLS_SqlData.ExecuteScalar(ConnectionString, Sql, Values)
            Return If(Result Is Nothing, 0, Result)
        End Function

        Private Shared Function Values(Info As EntityObjects.CLS_RibbonConfigurationInfo) As Dictionary(Of String, Object)
            Return New Dictionary(Of String, Object) From {
                {"Id", Info.Id}, {"ParentId", Info.ParentId}, {"Description", Info.Descripcion}, {"MenuOptionId", Info.MenuOptionId},
                {"ChildOrder", Info.Order}, {"ItemType", Info.ItemType}, {"ProgramCode", Info.ProgramCode}}
        End Function

    End Class
End Namespace
