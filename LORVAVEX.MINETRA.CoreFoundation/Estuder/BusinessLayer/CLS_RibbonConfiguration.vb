' Exposes the data-layer ribbon configuration as a three-level tree keyed by program code. Pages
' have ItemType 0 and ParentId 0, groups have ItemType 1 under a page, and items have ItemType 2
' under a group, linked to a menu option. The RibbonAdd methods find an element by program code,
' type, description and parent, insert it if missing, and otherwise re-sync its stored order. The
' Id each one returns is the parent for the next level. Most other methods pass straight through,
' some rewrapping data-layer errors in a new Exception that keeps only the original message.
Imports LORVAVEX.MINETRA.CoreFoundation.Estuder.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Estuder.DataLayer

Namespace Estuder.BusinessLayer
    Public Class CLS_RibbonConfiguration

        ''' <summary>
        ''' Single data-layer instance that every method delegates to.
        ''' </summary>
        Private _dac As New DataLayer.CLS_RibbonConfiguration

        Public Function GetSimpleTable() As DataTable

            Return _dac.GetSimpleTable()

        End Function


        Public Function GetUnassignedOptionMenu() As DataTable

            Return _dac.GetUnassignedOptionMenu()

        End Function


        Public Function GetOptionMenu() As DataTable

            Return _dac.GetOptionMenu()

        End Function


        Public Function PageAlreadyExists(PageName As String) As Boolean

            Return _dac.PageAlreadyExists(PageName)

        End Function


        ''' <summary>
        ''' Returns the first column of the first row whose second column equals OptionName. Returns
        ''' 0, the Integer default, when Menu is Nothing or empty or nothing matches.
        ''' </summary>
        Public Function GetMenuOptionId(OptionName As String, Menu As DataTable) As Integer

            If Not Menu Is Nothing AndAlso Menu.Rows.Count > 0 Then
                ' Single quotes are doubled for the DataTable filter syntax, so "O'Neil" becomes
                ' "ColumnName='O''Neil'".
                Dim Filter As String = String.Format("{0}='{1}'", Menu.Columns(1).ColumnName, Replace(OptionName, "'", "''"))
                Dim RowsFound As DataRow() = Menu.[Select](Filter, String.Empty, DataViewRowState.CurrentRows)
                If Not RowsFound Is Nothing Then
                    If RowsFound.Length > 0 Then Return RowsFound(0)(0)
                End If
            End If

        End Function

        ''' <summary>
        ''' Returns False, the default, when OptionNames is Nothing or empty. Returns True
        ''' otherwise, even when the page already exists and nothing is inserted.
        ''' </summary>
        Public Function CreateRibbonPageOptions(PageName As String, OptionNames As List(Of String), ProgramCode As String) As Boolean

            If Not OptionNames Is Nothing AndAlso OptionNames.Count > 0 Then

                If Not PageAlreadyExists(PageName) Then

                    Dim PageId As Integer = InsertParent(New CLS_RibbonConfigurationInfo() With
                                                         {
                                                             .Descripcion = PageName,
                                                             .ItemType = 0,
                                                             .ParentId = 0,
                                                             .ProgramCode = ProgramCode
                                                         })

                    ' The single group reuses the page name as its description and hangs under the
                    ' new page.
                    Dim GroupId As Integer = InsertParent(New CLS_RibbonConfigurationInfo() With
                                                          {
                                                              .Descripcion = PageName,
                                                              .ItemType = 1,
                                                              .ParentId = PageId,
                                                              .ProgramCode = ProgramCode
                                                          })



                    Dim OptionMenu As DataTable = GetOptionMenu()

                    ' The order counter advances only for options found in the menu table, so
                    ' orders stay contiguous. With A found, B missing and C found, A gets 0 and C
                    ' gets 1.
                    Dim i As Integer = 0

                    For Each OptionName As String In OptionNames
                        Dim OptionId As Integer = GetMenuOptionId(OptionName, OptionMenu)
                        If OptionId > 0 Then
                            InsertChild(New CLS_RibbonConfigurationInfo() With
                                        {
                                            .Descripcion = OptionName,
                                            .ItemType = 2,
                                            .MenuOptionId = OptionId,
                                            .[Order] = i,
                                            .ParentId = GroupId,
                                            .ProgramCode = ProgramCode
                                        })
                            i = i + 1
                        End If
                    Next

                End If

                Return True

            End If

        End Function

        Public Function InsertChild(RibbonConfigurationInfo As CLS_RibbonConfigurationInfo) As Integer

            Return _dac.InsertChild(RibbonConfigurationInfo)

        End Function

        Public Function InsertParent(RibbonConfigurationInfo As CLS_RibbonConfigurationInfo) As Integer

            Return _dac.InsertParent(RibbonConfigurationInfo)

        End Function

        ''' <summary>
        ''' No return type is declared, so the result is typed as Object.
        ''' </summary>
        Public Function GetPageConfiguration(PageName As String, Optional ProgramCode As String = Nothing)

            Return _dac.GetPageConfiguration(PageName, ProgramCode)


        End Function

        ''' <summary>
        ''' Find-or-create for a top-level page, always with order 0. An existing page is returned
        ''' as is, without any order check.
        ''' </summary>
        Public Function RibbonAddPage(PageName As String, ProgramCode As String) As Integer

            Dim PageInfo As New CLS_RibbonConfigurationInfo
            With PageInfo
                .Descripcion = PageName
                .ParentId = 0
                .[Order] = 0
                .ItemType = 0
                .ProgramCode = ProgramCode
                ' The page is looked up by program code, item type, description and parent before
                ' any insert. This keeps repeated calls from creating duplicates.
                .Id = _dac.RibbonGetElementId(.ProgramCode, .ItemType, .Descripcion, .ParentId)
                If .Id <= 0 Then
                    .Id = InsertParent(PageInfo)
                End If

            End With

            Return PageInfo.Id


        End Function

        ''' <summary>
        ''' Find-or-create for a group under PageId. For an existing group, the stored ChildOrder is
        ''' read and rewritten only when it differs from Order.
        ''' </summary>
        Public Function RibbonAddGroup(PageId As Integer, Order As Integer, GroupName As String, ProgramCode As String) As Integer

            Dim GroupInfo As New CLS_RibbonConfigurationInfo
            With GroupInfo
                .Descripcion = GroupName
                .ParentId = PageId
                .[Order] = Order
                .ItemType = 1
                .ProgramCode = ProgramCode
                .Id = _dac.RibbonGetElementId(.ProgramCode, .ItemType, .Descripcion, .ParentId)
            End With

            If GroupInfo.Id <= 0 Then
                GroupInfo.Id = InsertParent(GroupInfo)
            Else
                ' se debe validar el orden
                Dim StoredOrder As Integer = _dac.RibbonGetFieldValue(GroupInfo.Id, "ChildOrder")
                If GroupInfo.[Order] <> StoredOrder Then
                    Me._dac.RibbonUpdateOrder(GroupInfo.Id, GroupInfo.[Order])
                End If
            End If

            Return GroupInfo.Id

        End Function


        ''' <summary>
        ''' Each entry's order is its position in MenuOptions. Unlike CreateRibbonPageOptions, the
        ''' counter advances for every entry, whatever its menu option lookup returned. A Nothing
        ''' list raises a NullReferenceException at the For Each.
        ''' </summary>
        Public Sub RibbonAddItems(GroupId As Integer, MenuOptions As List(Of String), ProgramCode As String)

            Dim Order As Integer = 0

            For Each OptionName As String In MenuOptions


                Dim ItemInfo As New CLS_RibbonConfigurationInfo
                With ItemInfo
                    ' The menu option Id is resolved by option name and program code, not from a
                    ' preloaded table.
                    .MenuOptionId = _dac.GetOptionMenu(OptionName, ProgramCode)
                    .Descripcion = OptionName
                    .ItemType = 2
                    .[Order] = Order
                    .ParentId = GroupId
                    .ProgramCode = ProgramCode
                    .Id = _dac.RibbonGetElementId(.ProgramCode, .ItemType, .Descripcion, .ParentId)
                End With

                If ItemInfo.Id <= 0 Then
                    ItemInfo.Id = InsertChild(ItemInfo)
                Else
                    ' se debe validar el orden
                    Dim StoredOrder As Integer = _dac.RibbonGetFieldValue(ItemInfo.Id, "ChildOrder")
                    If ItemInfo.[Order] <> StoredOrder Then
                        Me._dac.RibbonUpdateOrder(ItemInfo.Id, ItemInfo.[Order])
                    End If
                End If

                Order = Order + 1

            Next

        End Sub

        Public Sub RibbonRemoveEmptyGroups(PageId As Integer)

            _dac.RibbonRemoveEmptyGroups(PageId)

        End Sub

        Public Sub RibbonRemoveMissingItems(GroupId As Integer, CurrentOptionsList As List(Of String))

            _dac.RibbonRemoveMissingItems(GroupId, CurrentOptionsList)

        End Sub

        Public Sub RibbonFixGroupProgramCode(PageId As Integer, ProgramCode As String)

            _dac.RibbonFixGroupProgramCode(PageId, ProgramCode)

        End Sub

        ''' <summary>
        ''' Looks up the named group under PageId. If found, passes Nothing as the current option
        ''' list to RibbonRemoveMissingItems and sets the group's order to 9999. Nothing happens
        ''' when the group is not found.
        ''' </summary>
        Public Sub RibbonCleanObsoleteGroup(PageId As Integer, GroupName As String, ProgramCode As String)
            Dim GroupInfo As New CLS_RibbonConfigurationInfo
            With GroupInfo
                .Descripcion = GroupName
                .ItemType = 1
                .ParentId = PageId
                ' The 9999 order is not part of the lookup key and is written only through
                ' RibbonUpdateOrder below.
                .[Order] = 9999
                .ProgramCode = ProgramCode
                .Id = _dac.RibbonGetElementId(.ProgramCode, .ItemType, .Descripcion, .ParentId)
            End With


            If GroupInfo.Id > 0 Then
                RibbonRemoveMissingItems(GroupInfo.Id, Nothing)
                Me._dac.RibbonUpdateOrder(GroupInfo.Id, GroupInfo.[Order])
            End If

        End Sub

        ''' <summary>
        ''' Rewraps any data-layer error in a new Exception carrying only the original message.
        ''' </summary>
        Public Function RibbonGetElementById(Id As Integer) As CLS_RibbonConfigurationInfo
            Try
                Return _dac.RibbonGetElementById(Id)
            Catch ex As Exception
                Throw New Exception(String.Format("No se encontró el item. Error: {0}", ex.Message))
            End Try

        End Function


        ''' <summary>
        ''' Uses the same four-field key as the RibbonAdd methods: program code, item type,
        ''' description and parent Id.
        ''' </summary>
        Public Function RibbonGetElementId(RibbonConfigurationInfo As CLS_RibbonConfigurationInfo) As Integer

            Try
                Return _dac.RibbonGetElementId(RibbonConfigurationInfo.ProgramCode, RibbonConfigurationInfo.ItemType, RibbonConfigurationInfo.Descripcion, RibbonConfigurationInfo.ParentId)
            Catch ex As Exception
                Throw New Exception(String.Format("No se encontró el elemento. Error: {0}", ex.Message))
            End Try

        End Function

        Public Function FindProgramCodeItem(ItemId As Integer) As String

            Try
                Return _dac.FindProgramCodeItem(ItemId)
            Catch ex As Exception
                Throw New Exception(String.Format("No se encontró el programa. Error: {0}", ex.Message))
            End Try

        End Function


        ''' <summary>
        ''' Updates when Id is greater than 0 and inserts otherwise. A Nothing argument returns 0,
        ''' the default, without touching the data layer.
        ''' </summary>
        Public Function SaveParents(RibbonConfigurationInfo As CLS_RibbonConfigurationInfo) As Integer

            Try
                If Not RibbonConfigurationInfo Is Nothing Then
                    If RibbonConfigurationInfo.Id > 0 Then
                        Return Me._dac.UpdateParent(RibbonConfigurationInfo)
                    Else
                        Return Me._dac.InsertParent(RibbonConfigurationInfo)
                    End If
                End If
            Catch ex As Exception
                Throw New Exception(String.Format("Cant save parent record. Error: {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' With no Nothing check, a Nothing argument fails on the Id read and is rewrapped with the
        ''' "Cant save child record" prefix. Inserts go through InsertChild.
        ''' </summary>
        Public Function SaveChild(RibbonConfigurationInfo As CLS_RibbonConfigurationInfo) As Integer

            Try
                If RibbonConfigurationInfo.Id > 0 Then
                    Return Me._dac.UpdateChild(RibbonConfigurationInfo)
                Else
                    Return Me.InsertChild(RibbonConfigurationInfo)
                End If
            Catch ex As Exception
                Throw New Exception(String.Format("Cant save child record. Error: {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' A Nothing or empty list is skipped without calling the data layer.
        ''' </summary>
        Public Sub RibbonRemoveItems(ListItems As List(Of Integer))

            Try
                If Not ListItems Is Nothing AndAlso ListItems.Count > 0 Then
                    _dac.RibbonRemoveItems(ListItems)
                End If
            Catch ex As Exception
                Throw New Exception(String.Format("Cant Remove Items record. Error: {0}", ex.Message))
            End Try

        End Sub

        ''' <summary>
        ''' Same guard as the overload above, with the program code passed along to the data layer.
        ''' </summary>
        Public Sub RibbonRemoveItems(PrograCode As String, ListItems As List(Of Integer))

            Try
                If Not ListItems Is Nothing AndAlso ListItems.Count > 0 Then
                    _dac.RibbonRemoveItems(PrograCode, ListItems)
                End If
            Catch ex As Exception
                Throw New Exception(String.Format("Cant Remove Items record. Error: {0}", ex.Message))
            End Try

        End Sub

        ''' <summary>
        ''' Pass-through to the data layer, rewrapping errors with the same message prefix as the
        ''' RibbonRemoveItems overloads.
        ''' </summary>
        Public Sub RibbonRemoveEmtyPagesAndGroups()
            Try
                _dac.RibbonRemoveEmtyPagesAndGroups()
            Catch ex As Exception
                Throw New Exception(String.Format("Cant Remove Items record. Error: {0}", ex.Message))
            End Try
        End Sub

    End Class
End Namespace
