' Holds the settings for a book shown as a hierarchical tree: which book it is, its key and title,
' the field that links each item to its parent, which user actions are allowed, and the fields the
' tree displays. The constructor turns every Allow flag on, sets the parent field to "num_padre"
' and the account length to 10, so a new instance starts fully permissive. The component-model
' attributes give property grids and data binding a display name, a description and a read-only
' flag for each property. FieldCfg holds the CLS_BookTreeStructFieldInfo entries and is never read
' back as Nothing.
Imports System.ComponentModel


Namespace eBook.EntityObjects.InternalBooks
Partial Public Class CLS_BookTreeStructCfgInfo
    ''' <summary>
    ''' Backing list for FieldCfg; it stays Nothing until FieldCfg is first read or assigned.
    ''' </summary>
    Private m_FieldCfg As List(Of CLS_BookTreeStructFieldInfo)

    ''' <summary>
    ''' Property initializers such as ParentFieldName = String.Empty run before this body, so the
    ''' values set here win.
    ''' </summary>
    Public Sub New()
        Me.AllowAddNew = True
        Me.AllowEdit = True
        Me.AllowDelete = True
        Me.AllowExportExcel = True
        Me.AllowMoveTree = True
        Me.AllowPrintPreview = True
        ' Replaces the empty initializer, so a default tree links children to parents through the
        ' "num_padre" column.
        Me.ParentFieldName = "num_padre"
        ' A new configuration assumes account codes of 10 characters unless this is changed.
        Me.AccountCaracterNumber = 10
    End Sub
    Public Property Id() As Int32

    <Bindable(True)>
    <Category("Data")>
    <Browsable(True)>
    <DesignOnly(False)>
    <[ReadOnly](True)>
    <DisplayName("IdDelBook")>
    <Description("Indica el book que tiene la caracteristica de comportarse como arbol.")>
    Public Property BookId() As Int32

    <Description("Indica el la clave de este árbol jerarquico.")>
    <DisplayName("Clave")>
    <Category("Data")>
    <Browsable(True)>
    <DesignOnly(False)>
    <Bindable(True)>
    <[ReadOnly](True)>
    Public Property Code() As String = String.Empty

    <Browsable(True)>
    <Category("Data")>
    <Description("Indica el titulo que se utilizará para el árbol.")>
    <DesignOnly(False)>
    <[ReadOnly](True)>
    <Bindable(True)>
    <DisplayName("Título")>
    Public Property Title() As String = String.Empty

    <Bindable(True)>
    <Browsable(True)>
    <Category("Data")>
    <DesignOnly(False)>
    <Description("Indica el nombre del campo que se utilizará como campo padre para realizar la relacion jerarquica entre los elementos..")>
    <[ReadOnly](True)>
    <DisplayName("CampoPadre")>
    Public Property ParentFieldName() As String = String.Empty

    ''' <summary>
    ''' Unlike the other Allow flags, this one is marked read-only for grids, so it shows as locked
    ''' even though the constructor sets it to True.
    ''' </summary>
    <DesignOnly(False)>
    <[ReadOnly](True)>
    <Browsable(True)>
    <Category("Data")>
    <Bindable(True)>
    <Description("Indica si el botón de vista previa a la impresión deberá aparecer en el arbol.")>
    <DisplayName("MostrarBotonVistaPrevia")>
    Public Property AllowPrintPreview() As Boolean

    <DesignOnly(False)>
    <[ReadOnly](False)>
    <Description("Indica si el botón de exportar a excel deberá aparecer en la pantalla de este arbol.")>
    <DisplayName("MostrarBotonExportarAExcel")>
    <Category("Data")>
    <Browsable(True)>
    <Bindable(True)>
    Public Property AllowExportExcel() As Boolean

    <Description("Indica si los usuarios tendran la posibilidad de mover los nodos del arbol.")>
    <DisplayName("PermitirMoverNodos")>
    <Browsable(True)>
    <Category("Data")>
    <DesignOnly(False)>
    <[ReadOnly](False)>
    <Bindable(True)>
    Public Property AllowMoveTree() As Boolean

    <[ReadOnly](False)>
    <DesignOnly(False)>
    <Category("Data")>
    <DisplayName("PermitirNuevos")>
    <Browsable(True)>
    <Bindable(True)>
    <Description("Indica si el usuario podrá agregar nuevos elementos al arbol.")>
    Public Property AllowAddNew() As Boolean

    <[ReadOnly](False)>
    <Browsable(True)>
    <Bindable(True)>
    <DisplayName("PermitirEditar")>
    <Description("Indica si los usuarios podrán editar un elemento del árbol.")>
    <Category("Data")>
    <DesignOnly(False)>
    Public Property AllowEdit() As Boolean

    <[ReadOnly](False)>
    <Browsable(True)>
    <Description("Indica los campos que se mostrarán en el arbol.")>
    <Bindable(True)>
    <DisplayName("CamposDelArbol")>
    <Category("Data")>
    <DesignOnly(False)>
    Public Property FieldCfg() As List(Of CLS_BookTreeStructFieldInfo)
        Get
            ' Lazy creation means callers can add items without a null check; if Nothing is
            ' assigned, the next read creates a fresh empty list.
            If Me.m_FieldCfg Is Nothing Then
                Me.m_FieldCfg = New List(Of CLS_BookTreeStructFieldInfo)
            End If
            Return Me.m_FieldCfg
        End Get
        Set(value As List(Of CLS_BookTreeStructFieldInfo))
            ' Keeps the caller's list reference as given, so later changes to that list show up
            ' here.
            Me.m_FieldCfg = value
        End Set
    End Property

    <Browsable(True)>
    <Description("Indica si los usuarios podrán eliminar un elemento del árbol.")>
    <DisplayName("PermitirEliminar")>
    <Category("Data")>
    <[ReadOnly](False)>
    <Bindable(True)>
    <DesignOnly(False)>
    Public Property AllowDelete() As Boolean

    ''' <summary>
    ''' BookCategoryId and IsAccountingCatalog carry no component-model attributes, so grids show
    ''' them under their property names with default settings.
    ''' </summary>
    Public Property BookCategoryId() As Int32

    Public Property IsAccountingCatalog() As Boolean

    ''' <summary>
    ''' Indica la cantidad de caracteres o dígitos asignados para la cuenta contable.
    ''' </summary>
    <[ReadOnly](False)>
    <DesignOnly(False)>
    <Bindable(True)>
    <Browsable(True)>
    <Category("Data")>
    <DisplayName("Caracteres Cuenta")>
    <Description("Indica la cantidad de caracteres o dígitos asignados para la cuenta contable.")>
    Public Property AccountCaracterNumber() As Integer

End Class
End Namespace
