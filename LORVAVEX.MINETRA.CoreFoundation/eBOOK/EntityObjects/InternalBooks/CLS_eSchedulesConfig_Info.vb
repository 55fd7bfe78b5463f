' Holds the configuration of a schedule view: five data source names, the default times of day,
' filter and process ids, the refresh value, the start and end date rules, and one mapping object
' for each data source. The mapping classes tag their String properties with the custom Mandatory
' and FieldType attributes, which record whether a field is required and what type its values
' should have. DataResult bundles a configuration with one DataTable per data source, the date
' range and limits, and a layout string. FieldName holds the string keys under which each setting
' is named.
Option Strict On

Imports System.ComponentModel
Imports System.Drawing

Namespace eBOOK.EntityObjects.InternalBooks
    Public Class CLS_eSchedulesConfig_Info

        ''' <summary>
        ''' Backing fields for the properties below that normalize their values; each stays Nothing
        ''' until its setter runs, which is why the getters normalize again.
        ''' </summary>
        Private _AppointmentDataSource As String
        Private _AppointmentStatusDataSource As String
        Private _AppointmentLabelDataSource As String
        Private _ResourceDataSource As String
        Private _ResourceStatusDataSource As String
        ''' <summary>
        ''' Holds a value already clamped by the RefreshDataTime setter; its default of 0 is also in
        ''' range.
        ''' </summary>
        Private _RefreshDataTime As Integer

#Region "propiedades"

        ''' <summary>
        ''' DisplayName from System.ComponentModel supplies the label that property grids and bound
        ''' controls show, so the labels can change without renaming the properties.
        ''' </summary>
        <DisplayName("Id")>
        Public Property Id As Integer
        <DisplayName("Clave")>
        Public Property Code As String
        <DisplayName("Nombre")>
        Public Property Name As String
        <DisplayName("Descripción")>
        Public Property Description As String
        <DisplayName("Fuera de intervalo")>
        Public Property OutOfInterval As Boolean
        <DisplayName("Origen de datos de catividades")>
        Public Property AppointmentDataSource As String
            Get
                ' Null, empty and whitespace-only values all read back as String.Empty, so callers
                ' never get Nothing. For example, a never-set field returns "". Other values are
                ' returned untouched, so " abc " keeps its spaces.
                Return If(String.IsNullOrWhiteSpace(_AppointmentDataSource), String.Empty, _AppointmentDataSource)
            End Get
            Set(value As String)
                ' Normalizes on the way in as well, so "   " is stored as String.Empty while other
                ' text is stored unchanged.
                _AppointmentDataSource = If(String.IsNullOrWhiteSpace(value), String.Empty, value)
            End Set
        End Property
        <DisplayName("Origen de datos de estatus")>
        Public Property AppointmentStatusDataSource As String
            Get
                Return If(String.IsNullOrWhiteSpace(_AppointmentStatusDataSource), String.Empty, _AppointmentStatusDataSource)
            End Get
            Set(value As String)
                _AppointmentStatusDataSource = If(String.IsNullOrWhiteSpace(value), String.Empty, value)
            End Set
        End Property
        <DisplayName("Origen de datos de estiquetas")>
        Public Property AppointmentLabelDataSource As String
            Get
                Return If(String.IsNullOrWhiteSpace(_AppointmentLabelDataSource), String.Empty, _AppointmentLabelDataSource)
            End Get
            Set(value As String)
                _AppointmentLabelDataSource = If(String.IsNullOrWhiteSpace(value), String.Empty, value)
            End Set
        End Property
        <DisplayName("Origen de datos de recursos")>
        Public Property ResourceDataSource As String
            Get
                Return If(String.IsNullOrWhiteSpace(_ResourceDataSource), String.Empty, _ResourceDataSource)
            End Get
            Set(value As String)
                _ResourceDataSource = If(String.IsNullOrWhiteSpace(value), String.Empty, value)
            End Set
        End Property
        <DisplayName("Origen de datos de estatus de recursos")>
        Public Property ResourceStatusDataSource As String
            Get
                Return If(String.IsNullOrWhiteSpace(_ResourceStatusDataSource), String.Empty, _ResourceStatusDataSource)
            End Get
            Set(value As String)
                _ResourceStatusDataSource = If(String.IsNullOrWhiteSpace(value), String.Empty, value)
            End Set
        End Property
        <DisplayName("Hora inicial default")>
        Public Property AptStartDateTimeOfDay As String
        <DisplayName("Hora final default")>
        Public Property AptEndDateTimeOfDay As String
        <DisplayName("Filtro de regístros")>
        Public Property AppointmentFilterId As Integer
        <DisplayName("Filtro de recursos")>
        Public Property ResourceFilterId As Integer
        <DisplayName("Flyout")>
        Public Property FlyoutHtmlText As String

        <DisplayName("Tiempo de ref. de datos")>
        Public Property RefreshDataTime As Integer
            Get
                ' Clamps into 0..1440 on read: -5 reads as 0, 2000 reads as 1440 and 30 stays 30.
                Return Math.Min(Math.Max(_RefreshDataTime, 0), 1440)
            End Get
            Set(value As Integer)
                ' Applies the same clamp on write, so the field never leaves the 0..1440 range
                ' through this setter.
                _RefreshDataTime = Math.Min(Math.Max(value, 0), 1440)
            End Set
        End Property

        <DisplayName("Id Proceso Agregar")>
        Public Property AddProcessId As Integer

        <DisplayName("Id Proceso Editar")>
        Public Property EditProcessId As Integer

        <DisplayName("Id Proceso Eliminar")>
        Public Property DeleteProcessId As Integer

        ''' <summary>
        ''' Each nested settings object is created with the instance, so these properties are not
        ''' Nothing unless a caller assigns Nothing.
        ''' </summary>
        Public Property StartDateInfo As New CLS_StartDate_Info
        Public Property EndDateInfo As New CLS_EndDate_Info
        Public Property AppointmentMapping As New CLS_AppointmentMapping_Info
        Public Property AppointmentStatusMapping As New CLS_AppointmentStatusMapping_Info
        Public Property AppointmentLabelMapping As New CLS_AppointmentLabelMapping_Info
        Public Property ResourceMapping As New CLS_ResourceMapping_Info
        Public Property ResourceStatusMapping As New CLS_ResourceStatusMapping_Info

#End Region

#Region "Clases"

        ''' <summary>
        ''' Describes how the start bound is obtained. It has a fixed date, a book name, field name
        ''' and document number, and an interval type and value, alongside the eDateType selector
        ''' and an Exclude flag.
        ''' </summary>
        Public Class CLS_StartDate_Info

            Public Property Type As eDateType
            Public Property StartDate As DateTime
            Public Property BookName As String
            Public Property FieldName As String
            Public Property DocumentNumber As Integer
            Public Property IntervalType As eIntervalType
            Public Property IntervalValue As Integer
            Public Property Exclude As Boolean

        End Class

        ''' <summary>
        ''' Same shape as CLS_StartDate_Info, except that the fixed date is named AptEndDate rather
        ''' than EndDate.
        ''' </summary>
        Public Class CLS_EndDate_Info

            Public Property Type As eDateType
            Public Property AptEndDate As DateTime
            Public Property BookName As String
            Public Property FieldName As String
            Public Property DocumentNumber As Integer
            Public Property IntervalType As eIntervalType
            Public Property IntervalValue As Integer
            Public Property Exclude As Boolean

        End Class

        ''' <summary>
        ''' Each property holds, as text, the source field that feeds that appointment field.
        ''' Mandatory(True) marks Id, Subject, Start and End as required. FieldType records the
        ''' expected value type when it is not text.
        ''' </summary>
        Public Class CLS_AppointmentMapping_Info
            <Mandatory(True)>
            <DisplayName("Id")>
            Public Property AppointmentId As String
            <Mandatory(True)>
            <DisplayName("Asunto")>
            Public Property Subject As String
            ''' <summary>
            ''' Start is a String but is tagged with Date, so its source field is expected to yield
            ''' date values.
            ''' </summary>
            <FieldType(GetType(Date))>
            <Mandatory(True)>
            <DisplayName("Fecha inicial")>
            Public Property Start As String
            <FieldType(GetType(Date))>
            <Mandatory(True)>
            <DisplayName("Fecha final")>
            Public Property [End] As String
            <DisplayName("Descripción")>
            Public Property Description As String
            ''' <summary>
            ''' Tagged Boolean: the mapped source field is expected to yield true/false values.
            ''' </summary>
            <FieldType(GetType(Boolean))>
            <DisplayName("Todo el día")>
            Public Property AllDay As String
            <DisplayName("Etiqueta")>
            Public Property Label As String
            <DisplayName("Estatus")>
            Public Property Status As String
            <DisplayName("Ubicación")>
            Public Property Location As String
            <DisplayName("Id de recurso")>
            Public Property ResourceId As String
        End Class

        ''' <summary>
        ''' Status mapping: Id and DisplayName are required, and Color is tagged Integer for the
        ''' type of the color values.
        ''' </summary>
        Public Class CLS_AppointmentStatusMapping_Info
            <Mandatory(True)>
            <DisplayName("Id")>
            Public Property Id As String
            <Mandatory(True)>
            <DisplayName("Nombre")>
            Public Property DisplayName As String
            <FieldType(GetType(Integer))>
            <DisplayName("Color")>
            Public Property Color As String
        End Class

        ''' <summary>
        ''' Label mapping, identical in shape to the status mapping above.
        ''' </summary>
        Public Class CLS_AppointmentLabelMapping_Info
            <Mandatory(True)>
            <DisplayName("Id")>
            Public Property Id As String
            <Mandatory(True)>
            <DisplayName("Nombre")>
            Public Property DisplayName As String
            <FieldType(GetType(Integer))>
            <DisplayName("Color")>
            Public Property Color As String
        End Class

        ''' <summary>
        ''' Resource mapping: ParentId and StatusId are optional. Image is tagged with
        ''' System.Drawing.Image, which is why that namespace is imported.
        ''' </summary>
        Public Class CLS_ResourceMapping_Info
            <Mandatory(True)>
            <DisplayName("Id")>
            Public Property Id As String
            <Mandatory(True)>
            <DisplayName("Nombre")>
            Public Property DisplayName As String
            <DisplayName("Id padre")>
            Public Property ParentId As String
            <DisplayName("Id estatus")>
            Public Property StatusId As String
            <FieldType(GetType(Image))>
            <DisplayName("Imagen")>
            Public Property Image As String

        End Class

        ''' <summary>
        ''' Resource status mapping: it combines an Integer-tagged Color with an Image-typed Image.
        ''' </summary>
        Public Class CLS_ResourceStatusMapping_Info
            <Mandatory(True)>
            <DisplayName("Id")>
            Public Property Id As String
            <Mandatory(True)>
            <DisplayName("Nombre")>
            Public Property DisplayName As String
            <FieldType(GetType(Integer))>
            <DisplayName("Color")>
            Public Property Color As String
            <FieldType(GetType(Image))>
            <DisplayName("Imagen")>
            Public Property Image As String
        End Class

        ''' <summary>
        ''' Carries a configuration together with one DataTable for each of the five data sources,
        ''' plus a date range and its limits. Date and DateTime are the same type in Visual Basic,
        ''' so StartDate and LimitStartDate hold the same kind of value.
        ''' </summary>
        Public Class DataResult
            Public Property SchedulesConfigInfo As CLS_eSchedulesConfig_Info
            Public Property TableAppointments As DataTable
            Public Property TableAppointmentStatuses As DataTable
            Public Property TableAppointmentLabels As DataTable
            Public Property TableResources As DataTable
            Public Property TableResourceStatuses As DataTable
            Public Property StartDate As Date
            Public Property EndDate As Date
            Public Property LimitStartDate As DateTime
            Public Property LimitEndDate As DateTime
            Public Property ScheduleLayoutXml As String
        End Class

#End Region

#Region "Enums"

        ''' <summary>
        ''' Only CURRENT_DATE has an explicit value, so the rest count on from it: SPECIFIC_DATE = 1
        ''' through YEARS = 5. Inserting or reordering members shifts every later value and changes
        ''' the meaning of any stored integers. Description gives each member its display text.
        ''' </summary>
        Public Enum eIntervalType
            <Description("Fecha actual")> CURRENT_DATE = 0
            <Description("Fecha específica")> SPECIFIC_DATE
            <Description("Días")> DAYS
            <Description("Semanas")> WEEKS
            <Description("Meses")> MONTHS
            <Description("Años")> YEARS
        End Enum

        ''' <summary>
        ''' INTERVAL = 0, PARAMETER = 1 and BOOKFIELD = 2. A new CLS_StartDate_Info or
        ''' CLS_EndDate_Info therefore starts with Type = INTERVAL, because its enum field defaults
        ''' to 0.
        ''' </summary>
        Public Enum eDateType
            <Description("Intervalo")> INTERVAL
            <Description("Solicitar parámetro")> PARAMETER
            <Description("Campo de book")> BOOKFIELD
        End Enum

        ''' <summary>
        ''' NONE comes first, so it is the default value (0) of any eFilterSection variable.
        ''' </summary>
        Public Enum eFilterSection
            NONE
            APPOINTMENT
            RESOURCE
        End Enum

#End Region

#Region "atributos"

        ''' <summary>
        ''' AttributeTargets.All lets the attribute sit on any declaration. AllowMultiple is left at
        ''' its default of False, so a member carries it at most once.
        ''' </summary>
        <AttributeUsage(AttributeTargets.All)>
        Public Class Mandatory : Inherits System.Attribute
            ''' <summary>
            ''' The flag is set only here; Value has no setter, so it cannot change after
            ''' construction.
            ''' </summary>
            Public Sub New(Value As Boolean)
                Me.Value = Value
            End Sub
            Public Overridable ReadOnly Property Value As Boolean
        End Class

        ''' <summary>
        ''' Stores the expected value type for a mapping property whose declared type is String,
        ''' such as Date, Boolean, Integer or Image.
        ''' </summary>
        <AttributeUsage(AttributeTargets.All)>
        Public Class FieldType : Inherits System.Attribute
            Public Sub New(Value As Type)
                Me.Value = Value
            End Sub
            ''' <summary>
            ''' Overridable lets a derived attribute report a different type than the one passed to
            ''' the constructor.
            ''' </summary>
            Public Overridable ReadOnly Property Value As Type
        End Class

#End Region

#Region "datanames"

        ''' <summary>
        ''' String keys for every setting, flattened into one namespace. The Apt, AptSta, AptLbl,
        ''' Res and ResSta prefixes keep the five mapping groups apart. These are Const, so
        ''' referencing assemblies compile the values in and must be rebuilt if a value changes.
        ''' </summary>
        Public Class FieldName
            ''' <summary>
            ''' Unlike most keys, which repeat the property name, Id is stored under "NUM_DOC".
            ''' </summary>
            Public Const Id As String = "NUM_DOC"
            Public Const Code As String = "Code"
            Public Const Name As String = "Name"
            Public Const Description As String = "Description"
            Public Const OutOfInterval As String = "OutOfInterval"

            Public Const AptStartDateTimeOfDay As String = "AptStartDateTimeOfDay"
            Public Const AptEndDateTimeOfDay As String = "StartDateTimeOfDay"

            ''' <summary>
            ''' AppointmentFilterId and ResourceFilterId use the shortened keys AptFilterId and
            ''' ResFilterId.
            ''' </summary>
            Public Const AptFilterId As String = "AptFilterId"
            Public Const ResFilterId As String = "ResFilterId"
            Public Const FlyoutHtmlText As String = "FlyoutHtmlText"
            Public Const RefreshDataTime As String = "RefreshDataTime"

            Public Const AddProcessId As String = "AddProcessId"
            Public Const EditProcessId As String = "EditProcessId"
            Public Const DeleteProcessId As String = "DeleteProcessId"

            ''' <summary>
            ''' The nested start and end date objects are flattened into prefixed keys, one per
            ''' property. The Start and End prefixes keep the two sets of otherwise matching names
            ''' apart.
            ''' </summary>
            Public Const StartDateType As String = "StartDateType"
            Public Const StartDate As String = "StartDate"
            Public Const StartDateBookName As String = "StartDateBookName"
            Public Const StartDateFieldName As String = "StartDateFieldName"
            Public Const StartDateId As String = "StartDateId"
            Public Const StartDateIntervalType As String = "StartDateIntervalType"
            Public Const StartDateIntervalValue As String = "StartDateIntervalValue"
            Public Const StartDateExclude As String = "StartDateExclude"

            Public Const EndDateType As String = "EndDateType"
            Public Const EndDate As String = "EndDate"
            Public Const EndDateBookName As String = "EndDateBookName"
            Public Const EndDateFieldName As String = "EndDateFieldName"
            Public Const EndDateId As String = "EndDateId"
            Public Const EndDateIntervalType As String = "EndDateIntervalType"
            Public Const EndDateIntervalValue As String = "EndDateIntervalValue"
            Public Const EndDateExclude As String = "EndDateExclude"

            ''' <summary>
            ''' The appointment mapping keys use the Apt prefix, and AptDataSource keys the
            ''' AppointmentDataSource property.
            ''' </summary>
            Public Const AptDataSource As String = "AptDataSource"
            Public Const AptId As String = "AptId"
            Public Const AptSubject As String = "AptSubject"
            Public Const AptDescription As String = "AptDescription"
            Public Const AptEnd As String = "AptEnd"
            Public Const AptStart As String = "AptStart"
            Public Const AptAllDay As String = "AptAllDay"
            Public Const AptLabel As String = "AptLabel"
            Public Const AptStatus As String = "AptStatus"
            Public Const AptLocation As String = "AptLocation"
            Public Const AptResourceId As String = "AptResourceId"

            ''' <summary>
            ''' The AptSta and AptLbl groups below carry the status and label data sources and
            ''' mappings.
            ''' </summary>
            Public Const AptStaDataSource As String = "AptStaDataSource"
            Public Const AptStaId As String = "AptStaId"
            Public Const AptStaDisplayName As String = "AptStaDisplayName"
            Public Const AptStaColor As String = "AptStaColor"

            Public Const AptLblDataSource As String = "AptLblDataSource"
            Public Const AptLblId As String = "AptLblId"
            Public Const AptLblDisplayName As String = "AptLblDisplayName"
            Public Const AptLblColor As String = "AptLblColor"

            ''' <summary>
            ''' The Res and ResSta groups below carry the resource and resource-status data sources
            ''' and mappings.
            ''' </summary>
            Public Const ResDataSource As String = "ResDataSource"
            Public Const ResId As String = "ResId"
            Public Const ResDisplayName As String = "ResDisplayName"
            Public Const ResParentId As String = "ResParentId"
            Public Const ResStatusId As String = "ResStatusId"
            Public Const ResImage As String = "ResImage"

            Public Const ResStaDataSource As String = "ResStaDataSource"
            Public Const ResStaId As String = "ResStaId"
            Public Const ResStaDisplayName As String = "ResStaDisplayName"
            Public Const ResStaColor As String = "ResStaColor"
            Public Const ResStaImage As String = "ResStaImage"

        End Class

#End Region

    End Class
End Namespace
