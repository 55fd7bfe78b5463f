' Holds one validation rule for a layout field: a risk level, an alert message, a comparator type
' with its value and a regular expression, with constants naming each column.
Namespace eBook.EntityObjects.InternalBooks
    Public Class CLS_eLayoutFieldValidation_Info
        Public Sub New()

        End Sub
        Public Property Id As Integer
        Public Property eLayoutFieldConfigId As Integer
        Public Property LevelRisk As Double
        Public Property MessageAlert As String
        ''' <summary>
        ''' ComparatorType is a bare Integer with no enum here, and ComparatorValue is kept as text
        ''' whatever type is being compared.
        ''' </summary>
        Public Property ComparatorType As Integer
        Public Property ComparatorValue As String
        Public Property Regex As String

        Public Class FieldNames
            Public Const Id As String = "NUM_DOC"
            Public Const eLayoutFieldConfigId As String = "eLayoutFieldConfigId"
            Public Const LevelRisk As String = "LevelRisk"
            Public Const MessageAlert As String = "MessageAlert"
            Public Const ComparatorType As String = "ComparatorType"
            Public Const ComparatorValue As String = "ComparatorValue"
            Public Const Regex As String = "Regex"
        End Class

    End Class
End Namespace
