' Defines an e-mail attachment record whose properties carry System.ComponentModel attributes that
' control how a property grid or designer shows them. Id and TemplateId are hidden from the grid
' and marked read-only. ContentId and FileName are shown and editable. Nested FieldName constants
' give a text key for each field.
Imports System.ComponentModel

Namespace eBook.EntityObjects.InternalBooks
    Public Class CLS_EmailAttachmentInfo

        ''' <summary>
        ''' ReadOnly(True) only changes how designers and grids present the value; code can still
        ''' assign Id normally.
        ''' </summary>
        <Description("Indicates the control's id assigned in database.")>
        <Category("Datos")>
        <Browsable(False)>
        <DesignOnly(False)>
        <Bindable(False)>
        <[ReadOnly](True)> Public Property Id As Integer

        <Category("Datos")>
        <Browsable(False)>
        <Description("Indicates the number id of the template assigned.")>
        <DesignOnly(False)>
        <Bindable(False)>
        <[ReadOnly](True)> Public Property TemplateId As Integer
        <Category("Datos")>
        <Browsable(True)>
        <Description("Indica el nombre de la pestaña de encabezado.")>
        <DesignOnly(False)>
        <Bindable(False)>
        <[ReadOnly](False)> Public Property ContentId As Integer

        <Category("Datos")>
        <Browsable(True)>
        <Description("Indica la descripción larga de la página de encabezado.")>
        <DesignOnly(False)>
        <Bindable(False)>
        <[ReadOnly](False)> Public Property FileName As String = String.Empty

        ''' <summary>
        ''' The AttachmentType key has no property of that name on this class. In eAttachmentType
        ''' below, None is 0, which is also the default of an unassigned variable of that enum.
        ''' </summary>
        Public Class FieldName
            Public Const Id As String = "num_doc"
            Public Const TemplateId As String = "TemplateId"
            Public Const AttachmentType As String = "AttachmentType"
            Public Const ContentId As String = "ContentId"
            Public Const FileName As String = "FileName"
        End Class

        Public Enum eAttachmentType
            None = 0
            Report = 1
        End Enum

    End Class
End Namespace
