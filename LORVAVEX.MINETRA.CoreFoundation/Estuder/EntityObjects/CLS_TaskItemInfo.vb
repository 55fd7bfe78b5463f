' Describes one step of a task list as a record. It holds the list and item ids, a description, a
' type and a parameter string, its order, the NextItemSucc and NextItemFail integers, the enabled
' and run status, the last run date, and the input and output variable strings. The nested
' FieldName class maps the properties to their column names.
Namespace Estuder.EntityObjects

    Public Class CLS_TaskItemInfo
        Public Property TaskListId As Integer
        Public Property ItemId As Integer
        Public Property ItemDescription As String = String.Empty
        Public Property ItemTypeId As Integer
        Public Property ItemParam As String = String.Empty
        Public Property ItemOrder As Integer
        Public Property NextItemSucc As Integer
        Public Property NextItemFail As Integer
        Public Property EnabledStatus As Integer
        Public Property ExecutionStatus As Integer
        ''' <summary>
        ''' Defaults to the current date at midnight, taken when the instance is constructed.
        ''' </summary>
        Public Property LastExecution As DateTime = Today
        Public Property InputVariables As String = String.Empty
        Public Property OutputVariables As String = String.Empty
        ''' <summary>
        ''' The constant for ExecutionStatus is named RunStatus, and every other property has a
        ''' constant with the same name as the property.
        ''' </summary>
        Public Class FieldName
            Public Const TaskListId As String = "TaskList_Id"
            Public Const ItemId As String = "Item_Id"
            Public Const ItemDescription As String = "Item_Desc"
            Public Const ItemTypeId As String = "ItemTypeId"
            Public Const ItemParam As String = "ItemParam"
            Public Const ItemOrder As String = "Item_Order"
            Public Const NextItemSucc As String = "Next_Item_Succ"
            Public Const NextItemFail As String = "Next_Item_Fail"
            Public Const EnabledStatus As String = "EnabledStatus"
            Public Const RunStatus As String = "Run_Status"
            Public Const InputVariables As String = "Pre_Proc"
            Public Const OutputVariables As String = "Post_Proc"
            Public Const LastExecution As String = "Last_Run"
        End Class


    End Class



End Namespace
