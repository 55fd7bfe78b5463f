' Describes one field displayed in a book tree: its id, the tree configuration it belongs to
' through TreeCfgId, its name, its description and its display order. These are the items that
' CLS_BookTreeStructCfgInfo.FieldCfg holds. Every attributed property here is flagged read-only
' for property grids, and the string properties start empty rather than Nothing.
Imports System.ComponentModel


Namespace eBook.EntityObjects.InternalBooks
Partial Public Class CLS_BookTreeStructFieldInfo

    ''' <summary>
    ''' Indica el identificador del campo.
    ''' </summary>
    Public Property Id() As Int32

    <DesignOnly(False)>
    <Bindable(True)>
    <[ReadOnly](True)>
    <Browsable(True)>
    <Description("Indica el id del arbol al cual pertenece")>
    <DisplayName("IdDelArbol")>
    <Category("Data")>
    Public Property TreeCfgId() As Int32

    <Bindable(True)>
    <[ReadOnly](True)>
    <Category("Data")>
    <Browsable(True)>
    <DesignOnly(False)>
    <Description("Indica el nombre del campo.")>
    <DisplayName("Campo")>
    Public Property FieldName() As String = String.Empty

    <Bindable(True)>
    <DesignOnly(False)>
    <[ReadOnly](True)>
    <Description("Indica la descripción del campo.")>
    <Category("Data")>
    <DisplayName("Descripción")>
    <Browsable(True)>
    Public Property FieldDescription() As String = String.Empty


    ''' <summary>
    ''' Order is a plain integer; nothing here sorts the fields by it, checks its range or keeps it
    ''' unique.
    ''' </summary>
    <Bindable(True)>
    <[ReadOnly](True)>
    <DesignOnly(False)>
    <DisplayName("Orden")>
    <Description("Indica el orden de este campo.")>
    <Browsable(True)>
    <Category("Data")>
    Public Property Order() As Int32
End Class
End Namespace
