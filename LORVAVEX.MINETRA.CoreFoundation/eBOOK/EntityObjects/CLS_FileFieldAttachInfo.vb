' Holds the data for one attached file: its identity, name, size, bytes, upload date, content
' type, and the book, section, row, user initials and field name it is tied to. Each public
' property reads and writes its own Protected backing field, so subclasses can change a value
' directly without going through the property. No setter validates or converts its input; every
' value is stored as given.
Namespace eBook.EntityObjects
Public Class CLS_FileFieldAttachInfo
    ''' <summary>
    ''' Identificador del Documento
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected m_Id As Integer

    Public Property Id() As Integer
        Get
            Return m_Id
        End Get
        Set(ByVal Value As Integer)
            m_Id = Value
        End Set
    End Property

    ''' <summary>
    ''' Nombre del Documento
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected m_FileName As String = String.Empty

    ''' <summary>
    ''' Defaults to an empty string rather than Nothing; a caller can still set Nothing.
    ''' </summary>
    Public Property FileName() As String
        Get
            Return m_FileName
        End Get
        Set(ByVal Value As String)
            m_FileName = Value
        End Set
    End Property

    ''' <summary>
    ''' Tamaño del Documento
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected m_FileSize As Double
    ''' <summary>
    ''' Size is a Double that is set on its own and is not computed from FileData, so setting one
    ''' never updates the other.
    ''' </summary>
    Public Property FileSize() As Double
        Get
            Return Me.m_FileSize
        End Get
        Set(ByVal Value As Double)
            Me.m_FileSize = Value
        End Set
    End Property

    ''' <summary>
    ''' Documento en Bytes
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected m_FileData As Byte()
    ''' <summary>
    ''' The setter keeps the array reference it is given, so later changes to the caller's array
    ''' also show through this property; unset, it is Nothing.
    ''' </summary>
    Public Property FileData() As Byte()
        Get
            Return Me.m_FileData
        End Get
        Set(ByVal value As Byte())
            Me.m_FileData = value
        End Set
    End Property

    ''' <summary>
    ''' Fecha de adjunto del documento
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected m_UploadDate As Date
    ''' <summary>
    ''' There is no initializer, so an instance that is never set reports Date.MinValue (1/1/0001
    ''' 00:00:00).
    ''' </summary>
    Public Property UploadDate() As Date
        Get
            Return Me.m_UploadDate
        End Get
        Set(ByVal Value As Date)
            Me.m_UploadDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Tipo de documento
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected m_ContentType As String = String.Empty
    Public Property ContentType() As String
        Get
            Return Me.m_ContentType
        End Get
        Set(ByVal Value As String)
            Me.m_ContentType = Value
        End Set
    End Property

    Protected m_BookId As Integer
    ''' <summary>
    ''' Integer keys here and in RowId default to 0 when never set, and 0 is not rejected.
    ''' </summary>
    Public Property BookId() As Integer
        Get
            Return Me.m_BookId
        End Get
        Set(ByVal Value As Integer)
            Me.m_BookId = Value
        End Set
    End Property

    ''' <summary>
    ''' Empty by default; any text, including Nothing, is accepted.
    ''' </summary>
    Protected m_SectionType As String = String.Empty
    Public Property SectionType() As String
        Get
            Return Me.m_SectionType
        End Get
        Set(ByVal Value As String)
            Me.m_SectionType = Value
        End Set
    End Property


    Protected m_RowId As Integer
    Public Property RowId() As Integer
        Get
            Return Me.m_RowId
        End Get
        Set(ByVal Value As Integer)
            Me.m_RowId = Value
        End Set
    End Property

    Protected m_UserInitials As String = String.Empty
    Public Property UserInitials() As String
        Get
            Return Me.m_UserInitials
        End Get
        Set(ByVal Value As String)
            Me.m_UserInitials = Value
        End Set
    End Property

    ''' <summary>
    ''' Empty by default and stored without checking that such a field exists.
    ''' </summary>
    Protected m_FieldName As String = String.Empty
    Public Property FieldName() As String
        Get
            Return Me.m_FieldName
        End Get
        Set(ByVal Value As String)
            Me.m_FieldName = Value
        End Set
    End Property

End Class
End Namespace
