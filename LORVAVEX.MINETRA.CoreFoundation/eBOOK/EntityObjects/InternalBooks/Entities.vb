Imports System.ComponentModel
Imports LORVAVEX.MINETRA.CoreFoundation.Estuder.EntityObjects

Namespace eBOOK.EntityObjects.InternalBooks

    ''' <summary>
    ''' Informacion Botones
    ''' </summary>
    Public Class CLS_ButtonInfo

        ''' <summary>
        ''' Values are explicit and skip 7 through 12. A member added without a value takes its
        ''' predecessor's number plus one, so a member after CicloDeFirmas would silently become 7.
        ''' Keep existing numbers fixed, since any integer form of a program maps back by number.
        ''' </summary>
        Public Enum eProgramName
            Facturak = 0
            CRM = 1
            Publecom = 2
            Integrador = 3
            Semaforo = 4
            Guardata = 5
            CicloDeFirmas = 6
            Minetra = 13
            Integrador2 = 14
        End Enum

        ''' <summary>
        ''' No explicit values, so each section's number is its position. Inserting or reordering
        ''' members renumbers every later section. Append new sections at the end.
        ''' </summary>
        Public Enum eSectionProgramName
            ''' <summary>
            ''' Modo Vista Gerencial
            ''' </summary>
            ClientManagement

            ''' <summary>
            ''' Modo Vista de Cliente
            ''' </summary>
            ClientEdit

            ''' <summary>
            ''' Integrador-pantalla principal
            ''' </summary>
            IntegradorPrincipal

            ''' <summary>
            ''' Integrador - detalle de notificacion
            ''' </summary>
            IntegradorDetalle

            ConfiguracionArbolJerarquico

            ''' <summary>
            ''' Agenda calendario del integrador
            ''' </summary>
            AgendaCalendario

            SemaforoPrincipal

            Subconjunto

            Reportes
            SubconjuntoGridDetalle

            Dashboard

            ControlCalendario
        End Enum

        ''' <summary>
        ''' Column names used to map data rows to CLS_ButtonInfo properties.
        ''' </summary>
        Public Class FieldName

            ''' <summary>
            ''' The button Id maps to column num_doc, not to a column named Id.
            ''' </summary>
            Public Const Id As String = "num_doc"

            ''' <summary>
            ''' Several columns carry an e prefix that the matching property lacks, such as eOrder
            ''' for Order and ePrompt for Prompt.
            ''' </summary>
            Public Const ProgramName As String = "eProgramName"
            Public Const ProgramSectionName As String = "eProgramSectionName"
            Public Const ProcessType As String = "eProcessType"
            Public Const Order As String = "eOrder"
            Public Const ExeFullPath As String = "ExeFullPath"
            Public Const StoredProcedure As String = "StoredProcedure"
            Public Const Prompt As String = "ePrompt"
            Public Const Description As String = "eDescription"
            Public Const IconPath As String = "eIconPath"
            Public Const ExeParameters As String = "ExeParameters"
            ''' <summary>
            ''' OptionType and IdOptionType are the columns for MinetraOptionType and OptionTypeId.
            ''' Column and property names differ here, so map through these constants rather than by
            ''' property name.
            ''' </summary>
            Public Const OptionType As String = "OptionType"
            Public Const IdOptionType As String = "IdOptionType"

            Public Const IdConfiguracion As String = "IdConfiguracion"
            Public Const MinetraParameters As String = "MinetraParameters"
            Public Const UpdateAfterExecution As String = "UpdateAfterExecution"
            Public Const Enabled As String = "Enabled"
            Public Const GroupKey As String = "GroupKey"
            Public Const Code As String = "Code"
        End Class

        ''' <summary>
        ''' Numbers follow declaration order. None is 0, so a new CLS_ButtonInfo has ProcessType
        ''' None until it is set. Insert new kinds only after ProcesoDLL.
        ''' </summary>
        Public Enum eType
            None
            ''' <summary>
            ''' Abre el programa EXE
            ''' </summary>
            Exe
            StoredProcedure
            ''' <summary>
            ''' Corre todos los objetos instanciados en el método Kipling del formato Selector de boton
            ''' </summary>
            ElementoDeMinetra
            ProcesoDLL

        End Enum

        ''' <summary>
        '''  Identificador del boton
        ''' </summary>
        <Browsable(True), [ReadOnly](True)>
        <DesignOnly(False)>
        <Bindable(True)>
        <Category("Datos")>
        <Description("Indica el...")>
        Public Property Id As Integer


        ''' <summary>
        ''' Nombre de programa  ComboBox indicando el nombre del sistema 
        ''' </summary>
        <Browsable(True), [ReadOnly](True)>
        <DisplayName("Nombre Programa")>
        <DesignOnly(False)>
        <Bindable(True)>
        <Category("Datos")>
        <Description("Indica el...")>
        Public Property ProgramName As String = String.Empty


        ''' <summary>
        ''' Identificador de la configuración del conjunto de botones.
        ''' </summary>
        <Browsable(True), [ReadOnly](True)>
        <DesignOnly(False)>
        <Bindable(True)>
        <Category("Datos")>
        <Description("Indica el...")>
        Public Property IdConfiguracion As Integer


        ''' <summary>
        ''' Pantalla del programa   ComboBox indicando la pantalla de dicho sistema
        ''' </summary>
        <Browsable(True), [ReadOnly](True)>
        <DesignOnly(False)>
        <Bindable(True)>
        <Category("Datos")>
        <Description("Indica el...")>
        <DisplayName("Seccion Programa")>
        Public Property ProgramSectionName As String = String.Empty

        ''' <summary>
        '''  Orden en el cual se visualizarán los botones 
        ''' </summary>
        <Browsable(False), [ReadOnly](True)>
        <DesignOnly(False)>
        <Bindable(False)>
        <Category("Datos")>
        <Description("")>
        Public Property [Order] As Int16


        ''' <summary>
        ''' Ruta completa del exe o DLL  A dónde se irá a buscar el programa a ejecutar.
        ''' </summary>
        <Browsable(False), [ReadOnly](True)>
        <DesignOnly(False)>
        <Bindable(False)>
        <Category("Datos")>
        <Description("")>
        Public Property ExeFullPath As String


        ''' <summary>
        ''' Nombre del procedimiento almacenado a ejecutar al presionar el botón
        ''' </summary>
        <Browsable(False), [ReadOnly](True)>
        <DesignOnly(False)>
        <Bindable(False)>
        <Category("Datos")>
        <Description("")>
        Public Property StoredProcedure As String = String.Empty


        ''' <summary>
        '''  Nombre del botón 
        ''' </summary>
        <Browsable(True), [ReadOnly](True)>
        <DisplayName("Nombre del Botón")>
        <DesignOnly(False)>
        <Bindable(True)>
        <Category("Datos")>
        <Description("Indica el...")>
        Public Property Prompt As String = String.Empty


        ''' <summary>
        ''' Descripción del botón   El usuario podrá modificar este valor en cualquier momento.
        ''' </summary>
        <Browsable(True), [ReadOnly](True)>
        <DisplayName("Uso del Botón")>
        <DesignOnly(False)>
        <Bindable(True)>
        <Category("Datos")>
        <Description("Indica el...")>
        Public Property Description As String = String.Empty


        ''' <summary>
        '''  Indica la manera de correr este botón
        ''' </summary>
        <Browsable(True), [ReadOnly](True)>
        <DisplayName("Tipo de Proceso")>
        <DesignOnly(False)>
        <Bindable(True)>
        <Category("Datos")>
        <Description("Indica el...")>
        Public Property ProcessType As eType

        ''' <summary>
        '''  Ruta calificada en donde se encontrará el icono 
        ''' </summary>
        <Browsable(False), [ReadOnly](True)>
        <DesignOnly(False)>
        <Bindable(False)>
        <Category("Datos")>
        <Description("")>
        Public Property IconPath As String = String.Empty


        ''' <summary>
        ''' Starts as an empty string, unlike ExeFullPath, which starts as Nothing.
        ''' </summary>
        <Browsable(False), [ReadOnly](True)>
        <DesignOnly(False)>
        <Bindable(False)>
        <Category("Datos")>
        <Description("")>
        Public Property ExeParameters As String = String.Empty


        ''' <summary>
        ''' Holds a CLS_OptionTypeInfo.eMinetraElement value and starts at that enum's zero value.
        ''' It is hidden from the property grid like the other execution settings.
        ''' </summary>
        <Browsable(False), [ReadOnly](True)>
        <DesignOnly(False)>
        <Bindable(False)>
        <Category("Datos")>
        <Description("")>
        Public Property MinetraOptionType As CLS_OptionTypeInfo.eMinetraElement

        ''' <summary>
        ''' Llave de opción  A dónde se encuentra actualmente colocado el botón. Atento selector Minetra elementos
        ''' </summary>
        <Browsable(False), [ReadOnly](True)>
        <DesignOnly(False)>
        <Bindable(False)>
        <Category("Datos")>
        <Description("")>
        Public Property OptionTypeId As String = String.Empty


        ''' <summary>
        ''' Parametros adicionales para iniciar objetos del minetra  Parametros que se obtuvieron dentro del selector Minetra elementos
        ''' </summary>
        Public Property MinetraParameters As String


        ''' <summary>
        ''' Variable que indica el si se va a actualizar el gridview despues de ejecutar el boton.
        ''' </summary>
        <Browsable(True), [ReadOnly](True)>
        <DisplayName("Actualizar despues de Ejecutar")>
        <DesignOnly(False)>
        <Bindable(True)>
        <Category("Datos")>
        <Description("Indica si se actualizara el gridview")>
        Public Property UpdateAfterExecution As Boolean


        ''' <summary>
        ''' Variable que indica el si el control esta visbile o no
        ''' </summary>
        <Browsable(True), [ReadOnly](True)>
        <DisplayName("Visible")>
        <DesignOnly(False)>
        <Bindable(True)>
        <Category("Datos")>
        <Description("Indica si el control estara visible")>
        Public Property Enabled As Boolean

        ''' <summary>
        ''' Clave de Agrupacion de Menu
        ''' </summary>
        <Browsable(True), [ReadOnly](True)>
        <DisplayName("Clave de grupo")>
        <DesignOnly(False)>
        <Bindable(True)>
        <Category("Datos")>
        <Description("Clave de grupo de procesos")>
        Public Property GroupKey As String

        ''' <summary>
        ''' Starts as an empty string, while GroupKey above starts as Nothing. Code that reads
        ''' GroupKey must allow for Nothing.
        ''' </summary>
        <Browsable(True), [ReadOnly](True)>
        <DisplayName("Clave del proceso")>
        <DesignOnly(False)>
        <Bindable(True)>
        <Category("Datos")>
        <Description("Clave del proceso")>
        Public Property Code As String = String.Empty
    End Class

    ''' <summary>
    ''' Grupos para agrupar los botones disponibles
    ''' </summary>
    Public Class CLS_ButtonsGroup_Info

        ''' <summary>
        ''' Column names for group rows. Id maps to NUM_DOC, written in upper case, unlike the
        ''' button's num_doc.
        ''' </summary>
        Public Class FieldName
            Public Const Id As String = "NUM_DOC"
            Public Const Clave As String = "Clave"
            Public Const Nombre As String = "Nombre"
            Public Const Descripcion As String = "Descripcion"
        End Class

        <Browsable(True), [ReadOnly](True)>
        <DesignOnly(False)>
        <Bindable(True)>
        <Category("Datos")>
        <Description("Identificador único del grupo")>
        <DisplayName("Id")>
        Public Property Id As Integer


        ''' <summary>
        ''' Described as the group's unique key. A button's GroupKey names its group by this value.
        ''' </summary>
        <Browsable(True), [ReadOnly](True)>
        <DesignOnly(False)>
        <Bindable(True)>
        <Category("Datos")>
        <Description("Clave única del grupo")>
        <DisplayName("Clave")>
        Public Property Clave As String

        <Browsable(True), [ReadOnly](True)>
        <DesignOnly(False)>
        <Bindable(True)>
        <Category("Datos")>
        <Description("Nombre del grupo")>
        <DisplayName("Nombre")>
        Public Property Nombre As String


        ''' <summary>
        ''' Like Clave and Nombre, this property has no initializer and starts as Nothing.
        ''' </summary>
        <Browsable(True), [ReadOnly](True)>
        <DesignOnly(False)>
        <Bindable(True)>
        <Category("Datos")>
        <Description("Descripción del grupo")>
        <DisplayName("Descripción")>
        Public Property Descripcion As String


    End Class

End Namespace
