' Three plain data holders pair their properties with nested classes of string constants that give
' the external field name for each property, so record-handling code can refer to fields without
' literals. Instances carry no behaviour: values are set and read directly, and only the
' initializers decide what an unfilled object holds. The appointment holder seeds several
' properties from the current user, a resource string and the clock when it is constructed. The
' other two start with empty strings and zero or minimal values.
Namespace eBook.EntityObjects.InternalBooks

    Public Class CLS_ProjectVariableInfo

        ''' <summary>
        ''' Each constant here names the field for the property of the same name below, except Id,
        ''' which maps to "Num_doc".
        ''' </summary>
        Public Class DBFieldName
            Public Const Id As String = "Num_doc"
            Public Const ProgramName As String = "ProgramName"
            Public Const SectionName As String = "SectionName"
            Public Const VariableName As String = "VariableName"
            Public Const VariableType As String = "VariableType"
            Public Const ValueType As String = "ValueType"
            Public Const ClaveValue As String = "ClaveValue"
            Public Const TextoValue As String = "TextoValue"
            Public Const NumeroValue As String = "NumeroValue"
            Public Const FechaValue As String = "FechaValue"
            Public Const FileValue As String = "FileValue"
        End Class
        Public Property Id() As Integer
        Public Property ProgramName As String = String.Empty
        Public Property SectionName As String = String.Empty
        Public Property VariableName As String = String.Empty
        Public Property VariableType As String = String.Empty
        Public Property ValueType As String = String.Empty
        Public Property ClaveValue As String = String.Empty
        Public Property TextoValue As String = String.Empty
        Public Property NumeroValue As Double
        ''' <summary>
        ''' This backing field is public, so writing either m_FechaValue or FechaValue changes the
        ''' same stored date. Until it is set, it holds Date.MinValue.
        ''' </summary>
        Public m_FechaValue As Date
        Public Property FechaValue As Date
            Set(value As Date)
                m_FechaValue = value
            End Set
            Get
                Return m_FechaValue
            End Get
        End Property
        ''' <summary>
        ''' Unlike the other string members, this has no initializer, so FileValue returns Nothing
        ''' on a new instance rather than an empty string.
        ''' </summary>
        Public m_FileValue As String
        Public Property FileValue As String
            Set(value As String)
                m_FileValue = value
            End Set
            Get
                Return m_FileValue
            End Get
        End Property

    End Class

End Namespace

Namespace eBook.EntityObjects.InternalBooks

    Public Class CLS_ScheduleActivityTypeInfo

        ''' <summary>
        ''' Id maps to "NUM_DOC" and Name maps to "DescrTipo", so the field names do not mirror the
        ''' property names.
        ''' </summary>
        Public Class FieldName
            Public Const Id As String = "NUM_DOC"
            Public Const Name As String = "DescrTipo"
        End Class

        Public Property Id() As Integer
        Public Property Name As String = String.Empty

    End Class

End Namespace

Namespace eBook.EntityObjects.InternalBooks

    Public Class CLS_ScheduleAppointmentInfo

        ''' <summary>
        ''' Most constants share their property's name, but Resultado maps to "NoUsado1", and the
        ''' property StartMinute pairs with the constant StartMinutes. Name-based matching must
        ''' therefore use each spelling as it stands.
        ''' </summary>
        Public Class FieldName
            Public Const Id As String = "num_doc"
            Public Const CreationDate As String = "fha_alta"
            Public Const ActivityTypeName As String = "TipoActividad"
            Public Const Comment As String = "Comentario"
            Public Const AssignedUser As String = "UsuarioAsignado"
            Public Const Supervisor As String = "Supervisor"
            Public Const Help1 As String = "Ayuda1"
            Public Const HelpId1 As String = "IdHelp1"
            Public Const Help2 As String = "Ayuda2"
            Public Const HelpId2 As String = "IdHelp2"
            Public Const Help3 As String = "Ayuda3"
            Public Const HelpId3 As String = "IdHelp3"
            Public Const SubActivityTypeName As String = "SubTipoAct"
            Public Const HighPriority As String = "AltaPrioridad"
            Public Const ModificationDate As String = "FechaCambio"
            Public Const StartDate As String = "FechaInicio"
            Public Const ReprogDate As String = "FechaReprog"
            Public Const EstimatedDate As String = "FechaEstimada"
            Public Const OriginalDate As String = "FechaOriginal"
            Public Const EndDate As String = "FechaTerminacion"
            Public Const CancelationDate As String = "FechaCancelacion"
            Public Const StartHour As String = "HoraInicio"
            Public Const StartMinutes As String = "MinutosInicio"
            Public Const StatusId As String = "Estatus"
            Public Const ScheduleConfigCode As String = "ScheduleConfigCode"
            Public Const Notify As String = "Notify"
            Public Const Resultado As String = "NoUsado1"
            Public Const Supervisor2 As String = "Supervisor2"
            Public Const AsignadoPor As String = "AsignadoPor"
            Public Const Meta As String = "Meta"
            Public Const Enterado As String = "Enterado"
            Public Const AllDay As String = "AllDay"
            Public Const Location As String = "Location"
            Public Const PercentComplete As String = "PercentComplete"
            Public Const ReminderInfo As String = "ReminderInfo"
            Public Const Type As String = "Type"
        End Class

        ''' <summary>
        ''' Protected, so derived classes can set the identifier directly without going through the
        ''' property.
        ''' </summary>
        Protected m_Id As Long
        Public Property Id() As Long
            Set(value As Long)
                m_Id = value
            End Set
            Get
                Return m_Id
            End Get
        End Property
        Public Property CreationDate As Date
        Public Property ActivityTypeName As String = String.Empty
        Public Property Comment As String = String.Empty
        ''' <summary>
        ''' This is read once per instance at construction, so each object captures the login
        ''' current at that moment, for both AssignedUser and Supervisor.
        ''' </summary>
        Public Property AssignedUser As String = PROCNASA.GLOBAL.gUsuario.Login
        Public Property Supervisor As String = PROCNASA.GLOBAL.gUsuario.Login
        Public Property Help1 As String = String.Empty
        Public Property HelpId1 As Integer
        Public Property Help2 As String = String.Empty
        Public Property HelpId2 As Integer
        Public Property Help3 As String = String.Empty
        Public Property HelpId3 As Integer
        Public Property SubActivityTypeName As String = String.Empty
        ''' <summary>
        ''' The default is the "no" resource string rather than a Boolean, so the stored value is
        ''' whatever text that resource supplies.
        ''' </summary>
        Public Property HighPriority As String = My.Resources.ENG.ENG_NO
        ''' <summary>
        ''' Evaluated when the object is created, so it holds the creation moment until it is
        ''' overwritten.
        ''' </summary>
        Public Property ModificationDate As Date = Now()
        ''' <summary>
        ''' This is today's date with the time stripped, so an object built at 14:35 starts at 00:00
        ''' of the same day. The time of day is kept separately in StartHour and StartMinute.
        ''' </summary>
        Public Property StartDate As Date = New Date(Now.Year, Now.Month, Now.Day, 0, 0, 0)
        ''' <summary>
        ''' This date and the four after it have no initializer, so each holds Date.MinValue until
        ''' assigned.
        ''' </summary>
        Public Property ReprogDate As Date
        Public Property EstimatedDate As Date
        Public Property OriginalDate As Date
        Public Property EndDate As Date
        Public Property CancelationDate As Date
        Public Property StartHour As Integer
        Public Property StartMinute As Integer
        ''' <summary>
        ''' If never assigned, this is 0, which is eStatus.New.
        ''' </summary>
        Public Property StatusId() As eStatus
        Public Property ScheduleConfigCode As String
        Public Property Notify As Boolean
        Public Property Resultado As String
        Public Property Supervisor2 As String
        Public Property AsignadoPor As String
        Public Property Meta As String
        Public Property Enterado As String
        Public Property AllDay As Boolean = False
        Public Property Location As String = String.Empty
        Public Property PercentComplete As Integer = 0
        Public Property ReminderInfo As String = String.Empty
        Public Property Type As Integer = 0

        ''' <summary>
        ''' Explicit values 0 to 4 fix the numeric code for each status, so reordering the members
        ''' does not change the numbers.
        ''' </summary>
        Public Enum eStatus
            [New] = 0
            Programmed = 1
            InCurse = 2
            Finished = 3
            Cancelled = 4
        End Enum

    End Class

End Namespace
