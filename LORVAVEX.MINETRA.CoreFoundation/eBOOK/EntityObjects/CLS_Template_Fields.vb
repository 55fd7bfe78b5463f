Namespace eBook.EntityObjects

    ''' <summary>
    ''' A template field as the book builders lay it out: the settings of CLS_TemplateFieldInfo and
    ''' the kinds of column a virtual book maps.
    ''' </summary>
    Public Class CLS_Template_Fields
        Inherits CLS_TemplateFieldInfo

        Public Enum eFieldTypes
            Texto
            Numero
            Fecha
            Clave
            Otro
        End Enum

    End Class

    Public Class CLS_Template_Field_Collection
        Inherits List(Of CLS_Template_Fields)
    End Class

End Namespace
