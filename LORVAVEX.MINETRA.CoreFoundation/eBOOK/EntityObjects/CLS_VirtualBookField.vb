Namespace eBook.EntityObjects
    ''' <summary>
    ''' A column of a virtual book as the user maps it: OriginalColumn of the source fills ColumnName.
    ''' </summary>
    Public Class CLS_VirtualBookField
        Public Property ColumnName As String
        Public Property OriginalColumn As String
        Public Property ColumnType As CLS_Template_Fields.eFieldTypes
        Public Property IsKeyColumn As Boolean
        Public Property IncludeColumn As Boolean
        Public Property TemplateId As Integer
        Public Property LastFileName As String
        Public Property LastImportDate As Date
    End Class
End Namespace
