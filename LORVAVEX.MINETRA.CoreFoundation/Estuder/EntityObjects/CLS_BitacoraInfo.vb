' Defines a plain data holder for one log record, where each property only stores and returns a
' private field, with no validation or derived values. The nested FieldName class gives the string
' key for every property. Those keys mostly differ from the property names (UserId is "UserBita",
' Message is "DescBita"), so code that maps records by key must use these constants. The eType
' enumeration classifies a record through LogType. No call order is required, and a new instance
' holds type defaults until each property is set.
Namespace Estuder.EntityObjects
    Public Class CLS_BitacoraInfo
        ''' <summary>
        ''' Const values are copied into the compiled code of every caller that uses them, so
        ''' changing a key string here only takes effect in callers that are rebuilt.
        ''' </summary>
        Public Class FieldName
            Public Const Id As String = "Id"
            Public Const UserId As String = "UserBita"
            Public Const CreationDate As String = "FhaBita"
            Public Const LogType As String = "TipoBita"
            Public Const Message As String = "DescBita"
            Public Const Station As String = "NetBita"
            Public Const ModuBita As String = "ModuBita"
            Public Const FormBita As String = "FormBita"
            Public Const UsriniBita As String = "UsriniBita"
            Public Const ElmtBita As String = "ElmtBita"
            Public Const Version As String = "Version"
            Public Const UsrNameBita As String = "UsrNameBita"
        End Class

        ''' <summary>
        ''' Members carry explicit numbers starting at 1, so reordering or inserting members leaves
        ''' each existing number unchanged; a LogType never assigned holds 0, which matches no
        ''' member.
        ''' </summary>
        Public Enum eType
            [Login] = 1
            Logout = 2
            EnterMenuOption = 3
            ExitMenuOption = 4
            SystemConfiguration = 5
            Process = 6
            GeneralError = 7
            FirmaDeDocumento = 8
            ClickABoton = 9
            Execute = 10
            Backup = 11
            Satellites = 12
            Chk_Version = 13
            Bitacora = 14
            Form = 15
        End Enum

#Region "Propiedades"

        ''' <summary>
        ''' Class-level Dim fields are private; every property in this region is a plain get and set
        ''' over one such field.
        ''' </summary>
        Dim _bitaId As Integer
        Public Property Id As Integer
            Get
                Return _bitaId
            End Get
            Set(value As Integer)
                _bitaId = value
            End Set
        End Property

        Dim _bitaUserId As Integer
        Public Property UserId As Integer
            Get
                Return _bitaUserId
            End Get
            Set(value As Integer)
                _bitaUserId = value
            End Set
        End Property

        ''' <summary>
        ''' A new instance holds Date's default, midnight of 1 January of year 1, until set; nothing
        ''' here fills in the current time.
        ''' </summary>
        Dim _bitaCreationDate As Date
        Public Property CreationDate As Date
            Get
                Return _bitaCreationDate
            End Get
            Set(value As Date)
                _bitaCreationDate = value
            End Set
        End Property

        Dim _bitaLogType As eType
        Public Property LogType As eType
            Get
                Return _bitaLogType
            End Get
            Set(value As eType)
                _bitaLogType = value
            End Set
        End Property

        ''' <summary>
        ''' String fields in this class have no initializer, so on a new instance they are Nothing,
        ''' not empty, and calling string members on them before assignment throws
        ''' NullReferenceException.
        ''' </summary>
        Dim _bitaMessage As String
        Public Property Message As String
            Get
                Return _bitaMessage
            End Get
            Set(value As String)
                _bitaMessage = value
            End Set
        End Property

        Dim _bitaStation As String
        Public Property Station As String
            Get
                Return _bitaStation
            End Get
            Set(value As String)
                _bitaStation = value
            End Set
        End Property

        Dim _ModuBita As String
        Public Property ModuBita As String
            Get
                Return _ModuBita
            End Get
            Set(value As String)
                _ModuBita = value
            End Set
        End Property

        Dim _FormBita As String
        Public Property FormBita As String
            Get
                Return _FormBita
            End Get
            Set(value As String)
                _FormBita = value
            End Set
        End Property

        Dim _UsriniBita As String
        Public Property UsriniBita As String
            Get
                Return _UsriniBita
            End Get
            Set(value As String)
                _UsriniBita = value
            End Set
        End Property

        ''' <summary>
        ''' Unlike the other Bita values this one is an Integer, so it reads 0 rather than Nothing
        ''' until set.
        ''' </summary>
        Dim _ElmtBita As Integer
        Public Property ElmtBita As Integer
            Get
                Return _ElmtBita
            End Get
            Set(value As Integer)
                _ElmtBita = value
            End Set
        End Property

        Dim _Version As String
        Public Property Version As String
            Get
                Return _Version
            End Get
            Set(value As String)
                _Version = value
            End Set
        End Property

        Dim _UsrNameBita As String
        Public Property UsrNameBita As String
            Get
                Return _UsrNameBita
            End Get
            Set(value As String)
                _UsrNameBita = value
            End Set
        End Property

#End Region

    End Class
End Namespace
