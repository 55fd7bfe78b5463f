' Holds one process's status as a plain mutable record: each property reads and writes only its
' own private field with no checks, so the object keeps whatever was last assigned and nothing
' ties one field to another.
Imports LORVAVEX.MINETRA.WinForms.Chk_Net.Classes

Namespace Controls
    ''' <summary>
    ''' process status
    ''' </summary>
    Public Class ProcessStatus

        ''' <summary>
        ''' index 
        ''' </summary>
        Private m_Index As Integer

        ''' <summary>
        ''' Stored as given, with no range or uniqueness check, and reads 0 until assigned.
        ''' </summary>
        Public Property Index() As Integer
            Get
                Return Me.m_Index
            End Get
            Set(ByVal value As Integer)
                Me.m_Index = value
            End Set
        End Property

        ''' <summary>
        ''' index project
        ''' </summary>
        Private m_ProjectIndex As Integer

        ''' <summary>
        ''' Kept apart from ProjectId; nothing here keeps the two pointing at the same project, so
        ''' the code that fills this object must set both.
        ''' </summary>
        Public Property ProjectIndex() As Integer
            Get
                Return Me.m_ProjectIndex
            End Get
            Set(ByVal value As Integer)
                Me.m_ProjectIndex = value
            End Set
        End Property

        ''' <summary>
        ''' identifier project
        ''' </summary>
        Private m_ProjectId As Integer

        ''' <summary>
        ''' Reads 0 until assigned, so this class alone cannot tell 0 apart from an identifier that
        ''' was never set.
        ''' </summary>
        Public Property ProjectId() As Integer
            Get
                Return Me.m_ProjectId
            End Get
            Set(ByVal value As Integer)
                Me.m_ProjectId = value
            End Set
        End Property

        ''' <summary>
        ''' name project
        ''' </summary>
        Private m_ProjectName As String

        ''' <summary>
        ''' Returns Nothing until assigned, so code that shows it has to handle that case.
        ''' </summary>
        Public Property ProjectName() As String
            Get
                Return Me.m_ProjectName
            End Get
            Set(ByVal value As String)
                Me.m_ProjectName = value
            End Set
        End Property

        ''' <summary>
        ''' progress
        ''' </summary>
        Private m_Progress As Decimal

        ''' <summary>
        ''' No bounds are enforced: a value such as 150 or -5 is stored unchanged, so the scale,
        ''' whether fraction or percentage, rests with the code that sets it.
        ''' </summary>
        Public Property Progress() As Decimal
            Get
                Return Me.m_Progress
            End Get
            Set(ByVal value As Decimal)
                Me.m_Progress = value
            End Set
        End Property

        ''' <summary>
        ''' step process
        ''' </summary>
        Private m_StepProcess As MigrateProjectsXtraUserControl.StepProcess

        ''' <summary>
        ''' Its type is declared inside the migration user control; until assigned it holds that
        ''' type's default value.
        ''' </summary>
        Public Property StepProcess() As MigrateProjectsXtraUserControl.StepProcess
            Get
                Return Me.m_StepProcess
            End Get
            Set(ByVal value As MigrateProjectsXtraUserControl.StepProcess)
                Me.m_StepProcess = value
            End Set
        End Property

        ''' <summary>
        ''' type process
        ''' </summary>
        Private m_TypeProcess As MigrateProjectsXtraUserControl.TypeProcess

        ''' <summary>
        ''' Like StepProcess, it holds the type's default value until set and is never checked
        ''' against the other fields.
        ''' </summary>
        Public Property TypeProcess() As MigrateProjectsXtraUserControl.TypeProcess
            Get
                Return Me.m_TypeProcess
            End Get
            Set(ByVal value As MigrateProjectsXtraUserControl.TypeProcess)
                Me.m_TypeProcess = value
            End Set
        End Property

        ''' <summary>
        ''' status
        ''' </summary>
        Private m_Status As Funciones.StatusProcess

        ''' <summary>
        ''' Setting it does not touch Message or MessageError, so a status change leaves any earlier
        ''' text in place.
        ''' </summary>
        Public Property Status() As Funciones.StatusProcess
            Get
                Return Me.m_Status
            End Get
            Set(ByVal value As Funciones.StatusProcess)
                Me.m_Status = value
            End Set
        End Property

        ''' <summary>
        ''' message
        ''' </summary>
        Private m_Message As String

        ''' <summary>
        ''' Nothing until set and independent of MessageError, so both may hold text at once.
        ''' </summary>
        Public Property Message() As String
            Get
                Return Me.m_Message
            End Get
            Set(ByVal value As String)
                Me.m_Message = value
            End Set
        End Property


        ''' <summary>
        ''' message error
        ''' </summary>
        Private m_MessageError As String

        ''' <summary>
        ''' Assigning error text does not change Status; a caller reporting a failure has to update
        ''' both.
        ''' </summary>
        Public Property MessageError() As String
            Get
                Return Me.m_MessageError
            End Get
            Set(ByVal value As String)
                Me.m_MessageError = value
            End Set
        End Property

    End Class
End Namespace
