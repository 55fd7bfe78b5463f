' Holds one header page of a template as a plain data object. Its attributes tell a property grid
' which members to show and which to allow editing. A nested class of column-name constants is
' used for reading and writing the record.
Imports System.ComponentModel

Namespace eBook.EntityObjects.InternalBooks
    Public Class CLS_TemplateHeaderPageInfo
        <Category("Datos"), Description("Indicates the control's id assigned in database."), Bindable(False), [ReadOnly](True), DesignOnly(False), Browsable(False)>
        Public Property Id As Integer
        <Category("Datos"), Description("Indicates the number id of the template assigned."), Bindable(False), [ReadOnly](True), DesignOnly(False), Browsable(False)>
        Public Property TemplateId As Integer
        ''' <summary>
        ''' DefaultValue only affects designer reset and serialization; the initializer is what
        ''' makes a new instance start with an empty string.
        ''' </summary>
        <Category("Datos"), Description("Indica el nombre de la pestaña de encabezado."), Bindable(False), [ReadOnly](False), DesignOnly(False), Browsable(True), DefaultValue("Nombre")>
        Public Property Name As String = String.Empty
        <Category("Datos"), Description("Indica la descripción larga de la página de encabezado."), Bindable(False), [ReadOnly](False), DesignOnly(False), Browsable(True), DefaultValue("Descripción")>
        Public Property Description As String = String.Empty
        <Category("Datos"), Description("Indica el orden asignado a la página."), Bindable(False), [ReadOnly](True), DesignOnly(False), Browsable(True), DefaultValue(0)>
        Public Property Order As Integer
        ''' <summary>
        ''' Id is read from the column num_doc, while the other properties map to page-prefixed
        ''' column names.
        ''' </summary>
        Public Class FieldName
            Public Const Id As String = "num_doc"
            Public Const TemplateId As String = "TemplateId"
            Public Const PageName As String = "PageName"
            Public Const PageDescription As String = "PageDescription"
            Public Const PageOrder As String = "PageOrder"
        End Class
    End Class
End Namespace
