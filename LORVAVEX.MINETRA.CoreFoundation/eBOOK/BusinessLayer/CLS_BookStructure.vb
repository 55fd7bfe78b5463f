Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBOOK.BusinessLayer
    ''' <summary>
    ''' A book with the template its tables are built from, as a book builder hands it over.
    ''' </summary>
    Public Class CLS_BookStructure
        Public ReadOnly Property AssemblyName As String
        Public ReadOnly Property Book As CLS_BookInfo
        Public ReadOnly Property BusinessObjectName As String
        Public ReadOnly Property Template As CLS_Template

        Public Sub New(ByVal AssemblyName As String, ByVal Book As CLS_BookInfo, ByVal BusinessObjectName As String, ByVal Template As CLS_Template)
            Me.AssemblyName = AssemblyName
            Me.Book = Book
            Me.BusinessObjectName = BusinessObjectName
            Me.Template = Template
        End Sub
    End Class
End Namespace
