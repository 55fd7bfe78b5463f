' Holds one menu option: its Id, its parent's Id, code, name, description, program code and unique
' name, plus whether it is active or a shortcut and its permit and system numbers. Every property
' just stores and returns a private field, so any tree built from ParentId or any rule on Permit
' lives outside this class. FieldName gives the string keys, each ending in "00", for the
' properties it covers.
Namespace Estuder.EntityObjects
    Public Class CLS_MenuInfo
        ''' <summary>
        ''' Keys differ from property names (Code is stored as "Claves00", OptionName as
        ''' "Opcion00"), so read and write by these constants rather than by property name.
        ''' </summary>
        Public Class FieldName
            Public Const Id As String = "Id"
            Public Const ParentId As String = "IdPadre00"
            Public Const Code As String = "Claves00"
            Public Const OptionName As String = "Opcion00"
            Public Const OptionDescription As String = "Descri00"
            Public Const IsActive As String = "Activa00"
            Public Const ProgramCode As String = "ProgramCode00"
            Public Const UniqueName As String = "UniqueName00"
        End Class
#Region "Propiedades"
        Dim _Id As Integer
        Public Property Id() As Integer
            Get
                Return _Id
            End Get
            Set(ByVal value As Integer)
                _Id = value
            End Set
        End Property
        ''' <summary>
        ''' Stored as given; nothing here checks that it names an existing option or that a chain of
        ''' parents ends.
        ''' </summary>
        Dim _ParentId As Integer
        Public Property ParentId() As Integer
            Get
                Return _ParentId
            End Get
            Set(ByVal value As Integer)
                _ParentId = value
            End Set
        End Property
        Dim _Code As String = String.Empty
        Public Property Code() As String
            Get
                Return _Code
            End Get
            Set(ByVal value As String)
                _Code = value
            End Set
        End Property
        Dim _OptionName As String = String.Empty
        Public Property OptionName() As String
            Get
                Return _OptionName
            End Get
            Set(ByVal value As String)
                _OptionName = value
            End Set
        End Property
        Dim _Description As String = String.Empty
        Public Property Description() As String
            Get
                Return _Description
            End Get
            Set(ByVal value As String)
                _Description = value
            End Set
        End Property
        ''' <summary>
        ''' False on a new instance, as is IsShortcut.
        ''' </summary>
        Dim _IsActive As Boolean
        Public Property IsActive() As Boolean
            Get
                Return _IsActive
            End Get
            Set(ByVal value As Boolean)
                _IsActive = value
            End Set
        End Property
        Dim _IsShortcut As Boolean
        Public Property IsShortcut() As Boolean
            Get
                Return _IsShortcut
            End Get
            Set(ByVal value As Boolean)
                _IsShortcut = value
            End Set
        End Property
        ''' <summary>
        ''' Integer defaulting to 0; this class attaches no meaning to its values.
        ''' </summary>
        Dim _Permit As Integer
        Public Property Permit() As Integer
            Get
                Return _Permit
            End Get
            Set(ByVal value As Integer)
                _Permit = value
            End Set
        End Property
        Dim _systemId As Integer
        Public Property SystemId() As Integer
            Get
                Return _systemId
            End Get
            Set(ByVal value As Integer)
                _systemId = value
            End Set
        End Property
        ''' <summary>
        ''' Has no initializer, so it is Nothing on a new instance, unlike the other strings here,
        ''' which start empty.
        ''' </summary>
        Dim _ProgramCode As String
        Public Property ProgramCode() As String
            Get
                Return _ProgramCode
            End Get
            Set(ByVal value As String)
                _ProgramCode = value
            End Set
        End Property
        Dim _UniqueName As String = String.Empty
        Public Property UniqueName() As String
            Get
                Return _UniqueName
            End Get
            Set(ByVal value As String)
                _UniqueName = value
            End Set
        End Property
#End Region
    End Class
End Namespace
