Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBOOK.BusinessLayer
    ''' <summary>
    ''' A book's template: its fields, version and description.
    ''' </summary>
    Public Class CLS_Template
        Public Property Version As String = String.Empty
        Public Property Description As String = String.Empty
        Public Property Fields As CLS_Template_Field_Collection
    End Class
End Namespace
