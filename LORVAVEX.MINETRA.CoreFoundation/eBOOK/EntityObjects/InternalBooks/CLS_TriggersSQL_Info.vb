' Carries one stored trigger definition with its name, code, script text and target book name,
' plus constants naming the column each property is loaded from.
Namespace eBook.EntityObjects.InternalBooks
    Public Class CLS_TriggersSQL_Info
        Public Sub New()

        End Sub

        Public Property Id As Integer
        Public Property Name As String
        Public Property Description As String
        Public Property Code As String
        Public Property TriggerScript As String
        Public Property BookNameTrigger As String
        ''' <summary>
        ''' These three flags are Integer rather than Boolean, so whatever number is read from the
        ''' column is kept with no check that it is 0 or 1.
        ''' </summary>
        Public Property IsTriggerInserted As Integer
        Public Property IsTriggerUpdated As Integer
        Public Property IsTriggerDeleted As Integer



        Public Class FieldNames
            Public Const Id As String = "num_Doc"
            Public Const Name As String = "Name"
            Public Const Description As String = "Description"
            Public Const Code As String = "Code"
            Public Const TriggerScript As String = "TriggerScript"
            Public Const BookNameTrigger As String = "BookNameTrigger"
            Public Const IsTriggerInserted As String = "IsTriggerInserted"
            Public Const IsTriggerUpdated As String = "IsTriggerUpdated"
            Public Const IsTriggerDeleted As String = "IsTriggerDeleted"
        End Class


    End Class
End Namespace
