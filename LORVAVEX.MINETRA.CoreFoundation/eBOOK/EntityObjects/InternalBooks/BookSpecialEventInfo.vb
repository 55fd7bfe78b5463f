' Describes a special rule attached to a book: the book and view it belongs to, the document event
' that triggers it, and its xBookDelegateName and parameter strings. GetAvailableEventTypesTable
' turns the event enum into a DataTable of selectable event types. FieldName supplies the column
' names for the rule's properties.
Namespace eBook.EntityObjects.InternalBooks
''' <summary>
''' Define el evento en que se ejecutara una regla especial asociada al Libro.
''' </summary>
Public Class BookSpecialEventInfo
  ''' <summary>
  ''' Ninguno has value 0, so an EventTypeId that is never set reads as Ninguno; the other members
  ''' run from 1 to 4 in the order listed.
  ''' </summary>
  Public Enum eEventType
    Ninguno
    AlCrearDocumentoNuevo
    AlSeleccionarDocumentoExistente
    AlIntentarGuardarDocumento
    DespuesDeGuardarDocumento
  End Enum

  Protected m_Id As Long
  Protected m_BookId As Integer
  Protected m_ViewId As Integer
  Protected m_EventTypeId As eEventType
  Protected m_xBookDelegateName As String

  Public Shared Function GetAvailableEventTypesTable() As DataTable
    Try
      Dim eventTypesTable As New DataTable("EventTypes")
      eventTypesTable.Columns.Add("EventId", GetType(Long))
      ' EventId auto-increments from the default seed 0 in steps of 1, and Enum.GetValues returns
      ' members in value order, so each row's EventId equals its enum value: Ninguno is 0,
      ' AlIntentarGuardarDocumento is 3 and DespuesDeGuardarDocumento is 4.
      eventTypesTable.Columns(0).AutoIncrement = True

      eventTypesTable.Columns.Add("EventType", GetType(String))
      Dim enumValues As System.Array = [Enum].GetValues(GetType(eEventType))
      For Each enumValue As eEventType In enumValues
        Dim row As DataRow = eventTypesTable.NewRow
        row!EventType = enumValue.ToString()
        eventTypesTable.Rows.Add(row)

      Next
      Return eventTypesTable
    Catch ex As Exception
      ' Any failure is written to the console and rethrown as a new plain Exception whose message
      ' includes the original message, so callers see this text rather than the original exception
      ' type.
      Dim errorMsg As String = String.Format("Error creando la tabla que contiene los tipos de eventos que se pueden configurar para ejecutar una regla especial. Mensaje: {0}", ex.Message)
      Console.WriteLine(errorMsg)

      Throw New Exception(errorMsg)
    End Try

  End Function

  Property Id As Long
    Get
      Return m_Id
    End Get
    Set(value As Long)
      m_Id = value
    End Set
  End Property

  Property BookId As Integer
    Get
      Return m_BookId
    End Get
    Set(value As Integer)
      m_BookId = value
    End Set
  End Property

  Property ViewId As Integer
    Get
      Return m_ViewId
    End Get
    Set(value As Integer)
      m_ViewId = value
    End Set
  End Property

  Property EventTypeId As eEventType
    Get
      Return m_EventTypeId
    End Get
    Set(value As eEventType)
      m_EventTypeId = value
    End Set
  End Property

  Property xBookDelegateName As String
    Get
      Return m_xBookDelegateName
    End Get
    Set(value As String)
      m_xBookDelegateName = value
    End Set
  End Property

  ''' <summary>
  ''' Unlike the properties above, these two are auto-properties with no protected backing field
  ''' that subclasses could use.
  ''' </summary>
  Property OutParameters As String
  Property InParameters As String

  Public Class FieldName
    Public Const BookId As String = "BookId"
    Public Const ViewId As String = "ViewId"
    Public Const EventTypeId As String = "EventTypeId"
    Public Const xBookDelegateName As String = "xBookDelegateName"

    Public Const InParameters As String = "InParameters"
    Public Const OutParameters As String = "OutParameters"
  End Class
End Class
End Namespace
