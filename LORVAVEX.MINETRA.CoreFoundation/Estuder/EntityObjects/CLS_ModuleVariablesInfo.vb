' Describes one variable that belongs to a module, with its name, description, data type, creation
' date and input or output mode. Each property carries component-model attributes that give a
' Spanish display name, a category (Datos or Fecha) and a help text. A property grid or a similar
' designer reads these to label and group the fields. Browsable(True) and ReadOnly(False) keep
' every property visible and editable there. The nested FieldName class repeats, as constants, the
' column names noted in each property's remarks.
Imports System.ComponentModel

Namespace Estuder.EntityObjects

    ''' <summary>
    ''' No property has an initializer, so the strings start as Nothing and CreateDate as
    ''' DateTime.MinValue until a value is assigned.
    ''' </summary>
    Public Class CLS_ModuleVariablesInfo


        ''' <remarks>MODULE_NAME</remarks>
        <DisplayNameAttribute("Nombre del Modulo")>
        <DesignOnly(False), Bindable(False), Browsable(True), [ReadOnly](False), Category("Datos")>
        <DescriptionAttribute("Indica el nombre del modulo de minetra.")>
        Public Property ModuleName As String


        ''' <remarks>VAR_NAME</remarks>
        <DisplayNameAttribute("Nombre de Variable")>
        <DesignOnly(False), Bindable(False), Browsable(True), [ReadOnly](False), Category("Datos")>
        <DescriptionAttribute("Indica el nombre de la variable para minetra.")>
        Public Property VariableName As String

        ''' <remarks>VAR_DESC</remarks>
        <DisplayNameAttribute("Descripcion")>
        <DesignOnly(False), Bindable(False), Browsable(True), [ReadOnly](False), Category("Datos")>
        <DescriptionAttribute("Indica la descripcion de la variable.")>
        Public Property Description As String

        ''' <remarks>VAR_TYPE</remarks>
        <DisplayNameAttribute("Tipo de dato")>
        <DesignOnly(False), Bindable(False), Browsable(True), [ReadOnly](False), Category("Datos")>
        <DescriptionAttribute("Indica el tipo de dato de la variable de minetra.")>
        Public Property Type As String

        ''' <remarks>CREATE_DATE</remarks>
        <DisplayNameAttribute("Fecha de creacion")>
        <DesignOnly(False), Bindable(False), Browsable(True), [ReadOnly](False), Category("Fecha")>
        <DescriptionAttribute("indica la fecha de creacion del regitro.")>
        Public Property CreateDate As DateTime

        ''' <remarks>VAR_MODE</remarks>
        <DisplayNameAttribute("Modalidad")>
        <DesignOnly(False), Bindable(False), Browsable(True), [ReadOnly](False), Category("Datos")>
        <DescriptionAttribute("Indica si l a variable es de entrada o salida")>
        Public Property Mode As String

        ''' <summary>
        ''' The constants share the property names, so callers can pair each property with its
        ''' column by name.
        ''' </summary>
        Public Class FieldName
            Public Const ModuleName As String = "MODULE_NAME"
            Public Const VariableName As String = "VAR_NAME"
            Public Const Description As String = "VAR_DESC"
            Public Const Type As String = "VAR_TYPE"
            Public Const CreateDate As String = "CREATE_DATE"
            Public Const Mode As String = "VAR_MODE"
        End Class

    End Class

End Namespace
