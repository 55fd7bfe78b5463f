' Holds the settings for one integrator configuration: its identity and display text, the book and
' view it reads, the schedule switch and key, and the process ids used for add, edit and delete.
' It also holds its child pages and subsets. FieldNames maps each property to its storage column
' name. Permissions lists the permission levels, each with a Spanish Description attribute, along
' with the system code.
Imports System.ComponentModel

Namespace eBOOK.EntityObjects.InternalBooks

    Public Class CLS_IntegratorConfig_Info
        Public Property Id As Integer
        Public Property Key As String
        Public Property Name As String
        Public Property Description As String
        Public Property ShowEmailButton As Boolean
        Public Property SummaryTypeNum As Boolean
        Public Property UseSchedule As Boolean
        Public Property BookName As String
        Public Property ViewKey As String
        Public Property ScheduleKey As String
        Public Property AddProcessId As Integer
        Public Property EditProcessId As Integer
        Public Property DeleteProcessId As Integer
        Public Property AllowUsercustomization As Boolean
        ''' <summary>
        ''' Pages and Subsets are not created by any constructor here, so they stay Nothing until a
        ''' caller assigns a list.
        ''' </summary>
        Public Property Pages As List(Of CLS_IntegratorPage_Info)
        Public Property Subsets As List(Of CLS_IntegratorSubset_Info)
        ''' <summary>
        ''' Backing field for RefreshDataTime; it defaults to 0.
        ''' </summary>
        Private _RefreshDataTime As Integer
        Public Property RefreshDataTime As Integer
            Get
                ' Clamps again on read, so the result stays in 0..1440 even if the field is
                ' written inside the class without going through the setter.
                Return Math.Min(Math.Max(_RefreshDataTime, 0), 1440)
            End Get
            Set(value As Integer)
                ' Clamps to 0..1440 when set: 2000 is stored as 1440, and -5 is stored as 0.
                _RefreshDataTime = Math.Min(Math.Max(value, 0), 1440)
            End Set
        End Property

        ''' <summary>
        ''' Id maps to the "NUM_DOC" column, while every other constant repeats its property name;
        ''' Pages and Subsets have no column constant.
        ''' </summary>
        Class FieldNames
            Public Const Id As String = "NUM_DOC"
            Public Const Key As String = "Key"
            Public Const Name As String = "Name"
            Public Const Description As String = "Description"
            Public Const ShowEmailButton As String = "ShowEmailButton"
            Public Const SummaryTypeNum As String = "SummaryTypeNum"
            Public Const UseSchedule As String = "UseSchedule"
            Public Const BookName As String = "BookName"
            Public Const ViewKey As String = "ViewKey"
            Public Const ScheduleKey As String = "ScheduleKey"
            Public Const AddProcessId As String = "AddProcessId"
            Public Const EditProcessId As String = "EditProcessId"
            Public Const DeleteProcessId As String = "DeleteProcessId"
            Public Const RefreshDataTime As String = "RefreshDataTime"
            Public Const AllowUsercustomization As String = "AllowUsercustomization"
        End Class

        Class Permissions
            ''' <summary>
            ''' AGREGAR is fixed at 0 and the rest count up implicitly, so EDITAR is 1 and
            ''' EXPORTAR_EXCEL is 4.
            ''' </summary>
            Public Enum ePermissions
                <Description("Agregar")> AGREGAR = 0
                <Description("Editar")> EDITAR
                <Description("Borrar")> BORRAR
                <Description("Solo lectura")> SOLO_LECTURA
                <Description("Exportar Excel")> EXPORTAR_EXCEL
            End Enum
            ''' <summary>
            ''' SystemCode and SystemName hold the same text.
            ''' </summary>
            Public Const SystemCode As String = "INTEGRADOR"
            Public Const SystemName As String = "INTEGRADOR"
        End Class


    End Class

End Namespace
