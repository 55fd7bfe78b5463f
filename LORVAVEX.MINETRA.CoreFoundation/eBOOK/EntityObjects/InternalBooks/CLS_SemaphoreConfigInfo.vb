' Holds one configuration record with three parallel colour sets (green, yellow and red), each
' with a filter id, a report id and a description. It also holds a code, name, description,
' workspace id, schedule id, principal report id and a UsarAgenda flag. The nested FieldName class
' pairs each property with a string key. Every setter stores its value as given with no checks, so
' a new instance reads 0 for each Integer, Nothing for each String and False for UsarAgenda until
' something fills it.
Namespace eBook.EntityObjects.InternalBooks
    Public Class CLS_SemaphoreConfigInfo
        ''' <summary>
        ''' Most keys equal their property names, but Id maps to "NUM_DOC" and Code, Name and
        ''' Description map to "Codigo", "Nombre" and "Descripcion", so for those four the key
        ''' cannot be derived from the property name.
        ''' </summary>
        Public Class FieldName
            Public Const Id As String = "NUM_DOC"
            Public Const Code As String = "Codigo"
            Public Const Name As String = "Nombre"
            Public Const Description As String = "Descripcion"
            Public Const WorkspaceId As String = "WorkspaceId"
            Public Const ScheduleId As String = "ScheduleId"
            Public Const GreenFilterId As String = "GreenFilterId"
            Public Const YellowFilterId As String = "YellowFilterId"
            Public Const RedFilterId As String = "RedFilterId"
            Public Const ReportGreenId As String = "ReportGreenId"
            Public Const ReportYellowId As String = "ReportYellowId"
            Public Const ReportRedId As String = "ReportRedId"
            Public Const PrincipalReportId As String = "PrincipalReportId"
            Public Const DescriptionGreen As String = "DescriptionGreen"
            Public Const DescriptionYellow As String = "DescriptionYellow"
            Public Const DescriptionRed As String = "DescriptionRed"
            Public Const UsarAgenda As String = "UsarAgenda"
        End Class

#Region "Variables"

        ''' <summary>
        ''' Backs Id, not ScheduleId. ScheduleId keeps its own implicit field, so
        ''' setting one never changes the other.
        ''' </summary>
        Private _Id As Integer
        Private _Code As String
        Private _Name As String
        Private _Description As String
        Private _WorkspaceId As Integer
        ''' <summary>
        ''' The colour fields come in triples (Green, Yellow, Red) for filters, reports and
        ''' descriptions; each colour needs its own field, property and FieldName key in all three
        ''' groups to stay parallel.
        ''' </summary>
        Private _GreenFilterId As Integer
        Private _YellowFilterId As Integer
        Private _RedFilterId As Integer
        Private _ReportGreenId As Integer
        Private _ReportYellowId As Integer
        Private _ReportRedId As Integer
        Private _PrincipalReportId As Integer
        Private _DescriptionGreen As String
        Private _DescriptionYellow As String
        Private _DescriptionRed As String


#End Region


        ''' <summary>
        ''' Any Integer is accepted unchanged, including 0 and negatives, so any special meaning of
        ''' 0 is left to callers.
        ''' </summary>
        Public Property Id As Integer
            Get
                Return _Id
            End Get
            Set(ByVal Value As Integer)
                _Id = Value
            End Set
        End Property

        Public Property Code As String
            Get
                Return _Code
            End Get
            Set(ByVal Value As String)
                _Code = Value
            End Set
        End Property

        Public Property Name As String
            Get
                Return _Name
            End Get
            Set(ByVal Value As String)
                _Name = Value
            End Set
        End Property

        Public Property Description As String
            Get
                Return _Description
            End Get
            Set(ByVal Value As String)
                _Description = Value
            End Set
        End Property

        Public Property WorkspaceId As Integer
            Get
                Return _WorkspaceId
            End Get
            Set(ByVal Value As Integer)
                _WorkspaceId = Value
            End Set
        End Property

        ''' <summary>
        ''' Being auto-implemented, it is reached only through this property; giving it a getter or
        ''' setter body like the others means first declaring a field for it in the Variables
        ''' region.
        ''' </summary>
        Public Property ScheduleId As Integer

        Public Property GreenFilterId As Integer
            Get
                Return _GreenFilterId
            End Get
            Set(ByVal Value As Integer)
                _GreenFilterId = Value
            End Set
        End Property

        Public Property YellowFilterId As Integer
            Get
                Return _YellowFilterId
            End Get
            Set(ByVal Value As Integer)
                _YellowFilterId = Value
            End Set
        End Property

        Public Property RedFilterId As Integer
            Get
                Return _RedFilterId
            End Get
            Set(ByVal Value As Integer)
                _RedFilterId = Value
            End Set
        End Property

        Public Property ReportGreenId As Integer
            Get
                Return _ReportGreenId
            End Get
            Set(ByVal Value As Integer)
                _ReportGreenId = Value
            End Set
        End Property

        Public Property ReportYellowId As Integer
            Get
                Return _ReportYellowId
            End Get
            Set(ByVal Value As Integer)
                _ReportYellowId = Value
            End Set
        End Property

        Public Property ReportRedId As Integer
            Get
                Return _ReportRedId
            End Get
            Set(ByVal Value As Integer)
                _ReportRedId = Value
            End Set
        End Property

        ''' <summary>
        ''' Stored apart from the three colour report ids, and nothing here ties it to them, so it
        ''' may equal one of them or none.
        ''' </summary>
        Public Property PrincipalReportId As Integer
            Get
                Return _PrincipalReportId
            End Get
            Set(ByVal Value As Integer)
                _PrincipalReportId = Value
            End Set
        End Property

        ''' <summary>
        ''' The colour descriptions may stay Nothing or be empty, since no default text is supplied.
        ''' </summary>
        Public Property DescriptionGreen As String
            Get
                Return _DescriptionGreen
            End Get
            Set(ByVal Value As String)
                _DescriptionGreen = Value
            End Set
        End Property

        Public Property DescriptionYellow As String
            Get
                Return _DescriptionYellow
            End Get
            Set(ByVal Value As String)
                _DescriptionYellow = Value
            End Set
        End Property

        Public Property DescriptionRed As String
            Get
                Return _DescriptionRed
            End Get
            Set(ByVal Value As String)
                _DescriptionRed = Value
            End Set
        End Property

        ''' <summary>
        ''' Auto-implemented like ScheduleId, so it starts as False, and its FieldName key is the
        ''' same text as its name.
        ''' </summary>
        Public Property UsarAgenda As Boolean

    End Class
End Namespace
