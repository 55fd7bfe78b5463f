' Stores a saved layout for a form. The layout is identified by form name, layout name and an
' extra key, and its content is kept as XML text, with a flag marking whether it is the default.
' The nested constants give the column names, with Id stored as "NUM_DOC".
Namespace eBOOK.EntityObjects.InternalBooks
    Public Class CLS_eControlLayout_Info
        Public Property Id As Integer
        Public Property FormName As String
        Public Property LayoutName As String
        Public Property ExtraKey As String
        Public Property LayoutXml As String
        Public Property IsDefault As Boolean

        ''' <summary>
        ''' Named FieldName in the singular, unlike the FieldNames classes of the other entities, so
        ''' references must use this spelling.
        ''' </summary>
        Class FieldName
            Public Const Id As String = "NUM_DOC"
            Public Const FormName As String = "FormName"
            Public Const LayoutName As String = "LayoutName"
            Public Const ExtraKey As String = "ExtraKey"
            Public Const LayoutXml As String = "LayoutXml"
            Public Const IsDefault As String = "IsDefault"
        End Class
    End Class
End Namespace
