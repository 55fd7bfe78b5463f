' Describes one field within a book's layout configuration by name, index, length and a mandatory
' flag, with constants for each column.
Namespace eBook.EntityObjects.InternalBooks
    Public Class CLS_eLayoutFieldConfig_Info
        Public Sub New()
        End Sub

        Public Property Id As Integer
        Public Property eLayoutBookConfigId As Integer
        Public Property FieldName As String
        Public Property ValueIndex As Integer
        ''' <summary>
        ''' The property name and its column constant are the same string, so renaming one without
        ''' the other breaks the column mapping.
        ''' </summary>
        Public Property ValueLenght As Integer
        Public Property IsMandatory As Boolean

        Public Class FieldNames
            Public Const Id As String = "NUM_DOC"
            Public Const eLayoutBookConfigId As String = "eLayoutBookConfigId"
            Public Const FieldName As String = "FieldName"
            Public Const ValueIndex As String = "ValueIndex"
            Public Const ValueLenght As String = "ValueLenght"
            Public Const IsMandatory As String = "IsMandatory"
        End Class
    End Class
End Namespace
