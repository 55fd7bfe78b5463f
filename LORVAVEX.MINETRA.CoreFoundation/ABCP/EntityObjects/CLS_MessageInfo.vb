' Holds one message record as plain data: the nested FieldName class keeps the column name string
' for each stored field, and the auto-properties hold the values once other code copies them in.
' Two enums type the message kind and its read state, and nothing in the class validates or
' converts values.
Namespace ABCP.EntityObjects
    Public Class CLS_MessageInfo
        Public Class FieldName
            Public Const Id As String = "ID"
            Public Const Type As String = "MTIPO__77"
            Public Const Status As String = "MSTATUS77"
            Public Const DestinationId As String = "MCVEDES77"
            Public Const SenderName As String = "MNOMORI77"
            Public Const CreationDate As String = "MFHACAP77"
            Public Const CreationHour As String = "MHRACAP77"
            Public Const InitialDate As String = "MFHAINI77"
            Public Const FinalDate As String = "MFHAFIN77"
            ''' <summary>
            ''' Five separate line columns are listed here, while the entity carries a single
            ''' Message property, so any mapping between them happens outside this class.
            ''' </summary>
            Public Const MessageLine1 As String = "MLINEA177"
            Public Const MessageLine2 As String = "MLINEA277"
            Public Const MessageLine3 As String = "MLINEA377"
            Public Const MessageLine4 As String = "MLINEA477"
            Public Const MessageLine5 As String = "MLINEA577"

            Public Const SenderId As String = "MSENDER77"
            ''' <summary>
            ''' This constant is named RequireConfirmation, but the matching property is
            ''' NeedReadConfirmation.
            ''' </summary>
            Public Const RequireConfirmation As String = "MCONFIRM77"
            Public Const Asunto As String = "mAsunto"
            Public Const Ubicacion As String = "mUbicacion"

            Public Const ScheduleCode As String = "ScheduleCode"
            Public Const ActivityId As String = "ActivityId"
            Public Const HTMLField As String = "HTMLField"
            Public Const IdConfirmationMessage As String = "MCIDCONFIRM77"
            Public Const DestinoMails As String = "DestinoMails"

            Public Const IdHelp1 As String = "IdHelp1"
            Public Const IdHelp2 As String = "IdHelp2"
            Public Const IdHelp3 As String = "IdHelp3"

            Public Const Ayuda1 As String = "Ayuda1"
            Public Const Ayuda2 As String = "Ayuda2"
            Public Const Ayuda3 As String = "Ayuda3"

            Public Const InitialHour As String = "MHORAINI"
        End Class

        ''' <summary>
        ''' Members take the VB default values 0 through 3 in order, so Message is 0 and
        ''' Notification is 3; reordering them changes each member's numeric value.
        ''' </summary>
        Public Enum eMessageType
            Message
            Flag
            HTMLMail
            Notification
        End Enum

        ''' <summary>
        ''' Read is 0 and [New] is 1, so a freshly constructed instance reports Status as Read; New
        ''' is bracketed because it is a VB keyword.
        ''' </summary>
        Public Enum eStatus
            Read
            [New]
        End Enum

        Public Property Id As Int32
        Public Property MessageType As eMessageType
        Public Property Status As eStatus
        Public Property DestinationId As Int32
        Public Property SenderName As String
        ''' <summary>
        ''' Unset DateTime properties stay at DateTime.MinValue, and the String properties here have
        ''' no initializer, so they are Nothing until assigned.
        ''' </summary>
        Public Property CreationDate As DateTime
        Public Property CreationHour As String
        Public Property InitialDate As DateTime
        Public Property FinalDate As DateTime

        Public Property Message As String
        Public Property SenderId As Int32
        Public Property NeedReadConfirmation As Boolean

        Public Property Asunto As String
        Public Property Ubicacion As String

        Public Property ScheduleCode As String
        Public Property ActivityId As Int32
        Public Property HTMLField As String
        Public Property IdConfirmationMessage As Int32
        Public Property DestinoMails As String
        Public Property IdHelp1 As Int32
        Public Property IdHelp2 As Int32
        Public Property IdHelp3 As Int32
        Public Property Ayuda1 As String
        Public Property Ayuda2 As String
        Public Property Ayuda3 As String
        Public Property InitialHour As String
    End Class
End Namespace
