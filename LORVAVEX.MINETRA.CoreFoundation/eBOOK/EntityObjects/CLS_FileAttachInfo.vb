Namespace eBook.EntityObjects
''' <summary>
''' Details of a file attached to a book section. ProgramSec and IdSec together point to the section
''' of the program that owns the attachment.
''' </summary>
Public Class CLS_FileAttachInfo

    ''' <summary>
    ''' Identificador del Documento
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>   
    Property Id() As Integer

    ''' <summary>
    ''' Nombre del Documento
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property FileName() As String = String.Empty

    ''' <summary>
    ''' Documento en Bytes
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property FileData() As Byte()

    ''' <summary>
    ''' Tamaño del Documento
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property FileSize() As Integer

    ''' <summary>
    ''' Fecha de adjunto del documento
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property AttachDate() As Date = Today

    ''' <summary>
    ''' Tipo de documento
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property ContentType() As String = String.Empty

    ''' <summary>
    ''' Seccion del Programa
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property ProgramSec() As String = String.Empty

    ''' <summary>
    ''' Identificador de la Seccion del Programa
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property IdSec() As Integer

End Class
End Namespace
