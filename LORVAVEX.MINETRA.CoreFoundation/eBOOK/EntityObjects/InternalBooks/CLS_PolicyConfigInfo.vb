' Describes one policy configuration as a data object with eight properties, each paired with a
' string constant in the nested FieldName class, which its region labels as database field names.
' The component-model attributes let designer tools such as a PropertyGrid show the first seven
' properties under the "Datos" category as read-only and bindable, with Spanish captions. Status
' takes its values from the nested eStatus enum.
Imports System.ComponentModel
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_PolicyConfigInfo
#Region "CAMPOS"
    <Browsable(True), DesignOnly(False), Bindable(True), [ReadOnly](True)>
    <Category("Datos"), Description("Indica el id de la configuración.")>
    Public Property Id As Integer

    <Browsable(True), DesignOnly(False), Bindable(True), [ReadOnly](True)>
    <Category("Datos"), Description("Indica la clave de la configuración.")>
    Public Property Code As String = String.Empty

    <Browsable(True), DesignOnly(False), Bindable(True), [ReadOnly](True)>
    <Category("Datos"), Description("Indica el id de la configuración."), DisplayName("Nombre")>
    Public Property Name As String = String.Empty

    <Browsable(True), DesignOnly(False), Bindable(True), [ReadOnly](True)>
    <Category("Datos"), Description("Indica el estatus de la configuración."), DisplayName("Estatus")>
    Public Property Status As eStatus

    <Browsable(True), DesignOnly(False), Bindable(True), [ReadOnly](True)>
    <Category("Datos"), Description("Indica el id del book que se captura en esta configuración."), DisplayName("IdBook")>
    Public Property BookId As Integer

    <Browsable(True), DesignOnly(False), Bindable(True), [ReadOnly](True)>
    <Category("Datos"), Description("Indica el id de la plantilla que usa esta configuración."), DisplayName("IdPlantilla")>
    Public Property TemplateId As Integer

    <Browsable(True), DesignOnly(False), Bindable(True), [ReadOnly](True)>
    <Category("Datos"), Description("Indica el folio actual que lleva la configuracion."), DisplayName("SiguienteFolio")>
    Public Property ActualFolio As Long

    ''' <summary>
    ''' This property has no attributes, so a PropertyGrid lists it under its default Misc category,
    ''' editable, with the property name as its caption.
    ''' </summary>
    Public Property AccountingSystemId As Integer

#End Region
#Region "ENUMERACIONES"
    ''' <summary>
    ''' The values are fixed at 0 and 1 so they can be stored as integers and cast back; any other
    ''' stored integer casts to an unnamed eStatus value.
    ''' </summary>
    Public Enum eStatus As Integer
        Inactivo = 0
        Activo = 1
    End Enum
#End Region
#Region "NOMBRES CAMPOS BASE DE DATOS"
    Public Class FieldName
        Public Const Id As String = "Num_doc"
        Public Const Code As String = "Code"
        Public Const Name As String = "Nombre"
        Public Const Status As String = "Estatus"
        Public Const BookId As String = "Book"
        Public Const TemplateId As String = "Plantilla"
        Public Const ActualFolio As String = "FolioAct_Grupo"
        Public Const AccountingSystemId As String = "AccountingSystemId"
    End Class
#End Region
End Class
End Namespace
