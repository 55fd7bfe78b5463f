' Business wrapper over a per-instance DataLayer.CLS_Message that stores, reads and deletes user
' messages and flags, and sends mail. Queries and deletes pass straight to the data object. Save
' first runs ConfigurationIsValid, then inserts or updates depending on whether Id is zero, with a
' second update for messages that need read confirmation. ConnectionString is the only state and
' lives on the data object. SendNotificationEmail reuses it to load the recipient through CLS_User
' before handing the SMTP settings to CLS_Email.
Imports LORVAVEX.MINETRA.CoreFoundation.ABCP
Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.EntityObjects
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Estuder.EntityObjects


Namespace ABCP.BusinessLayer
    Public Class CLS_Message

#Region "DataObject"
        ''' <summary>
        ''' Each instance owns its own data object, and ConnectionString reads and writes go
        ''' straight through to it rather than being stored in this class.
        ''' </summary>
        Dim DataObject As New DataLayer.CLS_Message()
#End Region

#Region "MainData"
        Public Property ConnectionString As String
            Get
                Return DataObject.ConnectionString
            End Get
            Set(value As String)
                DataObject.ConnectionString = value
            End Set
        End Property

#End Region

#Region "Query Methods"
        Public Function GetNewMessageCount(UserId As Integer) As Integer
            Return DataObject.GetNewMessageCount(UserId)
        End Function

        Public Function GetNewFlagsCount(UserId As Integer) As Integer
            Return DataObject.GetNewFlagsCount(UserId)
        End Function
        Public Function GetNewFlags(UserId As Integer) As List(Of CLS_MessageInfo)
            Return DataObject.GetNewFlags(UserId)
        End Function

        Public Function GetMessage(Id As Integer) As CLS_MessageInfo
            Return DataObject.GetMessage(Id)
        End Function
        Public Function GetAllMessageByUser(UserId As Integer) As DataTable
            Return DataObject.GetAllMessageByUser(UserId)
        End Function
        Public Function GetAllFlagsByUser(UserId As Integer) As DataTable
            Return DataObject.GetAllFlagsByUser(UserId)
        End Function

        ''' <summary>
        ''' Returns the stored id. When Insert yields no positive id, no Return is reached and the
        ''' Integer result is 0. Validation failures surface as exceptions from
        ''' ConfigurationIsValid, which never returns False.
        ''' </summary>
        Public Function Save(MessageInfo As CLS_MessageInfo) As Integer
            If MessageInfo IsNot Nothing Then
                If ConfigurationIsValid(MessageInfo) Then
                    ' Id 0 marks a new record. Any other value is treated as an existing row to
                    ' update.
                    If MessageInfo.Id = 0 Then
                        Dim MsgId As Integer = DataObject.Insert(MessageInfo)
                        If MsgId > 0 Then
                            ' The new id is only known after Insert, so a confirmation message is
                            ' inserted and then updated to point at itself. For example, if Insert
                            ' returns 42, both Id and IdConfirmationMessage become 42 before the
                            ' second write. Without confirmation, the caller's object keeps Id 0.
                            If MessageInfo.NeedReadConfirmation Then
                                MessageInfo.Id = MsgId
                                MessageInfo.IdConfirmationMessage = MsgId
                                DataObject.Update(MessageInfo)
                            End If
                            Return MsgId
                        End If
                    Else
                        ' Returns the caller's Id whatever Update reports.
                        DataObject.Update(MessageInfo)
                        Return MessageInfo.Id
                    End If
                End If
            Else
                Throw New Exception("No se puede guardar un elemento vac?.")
            End If
        End Function
#End Region

#Region "Send Methods"

        ''' <summary>
        ''' Returns True only after handing the mail to CLS_Email. A missing destination id, an
        ''' unknown user, an invalid address or UseMail being off all fall through to the default
        ''' False.
        ''' </summary>
        Public Function SendNotificationEmail(FlagInfo As CLS_MessageInfo, EstuderConfigurationInfo As CLS_EstuderConfigurationInfo) As Boolean
            If FlagInfo Is Nothing Then
                Throw New ArgumentNullException("Info object is null.")
            End If
            If EstuderConfigurationInfo Is Nothing Then
                Throw New Exception("No hay informaci?- de configuraci?- del sistema.")
            End If
            If FlagInfo.DestinationId > 0 Then
                ' The lookup uses a fresh CLS_User bound to this instance's connection string, so
                ' ConnectionString must already be set.
                Dim DestinationInfo As CLS_UserInfo = New CLS_User() With {.ConnectionString = ConnectionString}.GetEntityObject(FlagInfo.DestinationId)
                If DestinationInfo IsNot Nothing Then
                    If CLS_Email.IsValidEmailAddress(DestinationInfo.Email) AndAlso DestinationInfo.UseMail Then
                        ' SmtpLogin is passed twice, in the login position and again after the SSL
                        ' flag.
                        CLS_Email.SendNotificationEmail(EstuderConfigurationInfo.SmtpServer, EstuderConfigurationInfo.SmtpPort, EstuderConfigurationInfo.SmtpLogin, EstuderConfigurationInfo.SmtpPass, EstuderConfigurationInfo.SmtpSSL, EstuderConfigurationInfo.SmtpLogin, DestinationInfo.Email, FlagInfo.ScheduleCode, FlagInfo.Asunto, FlagInfo.Message, FlagInfo.InitialDate, FlagInfo.FinalDate, FlagInfo.Ubicacion)
                        Return True
                    End If
                End If
            End If
        End Function

        ''' <summary>
        ''' SmtpPort arrives as text and is converted with CInt, so a non-numeric port fails inside
        ''' the Try.
        ''' </summary>
        Public Function SendByMail(SmtpServer As String, SmtpPort As String, SmtpLogin As String, SmtpPass As String, StrFrom As String, DisplayNameFrom As String, StrTo As List(Of String), StrSubject As String, StrMessage As String, HighPriority As Boolean, UseHTML As Boolean, AttachFileList As List(Of String), EnableSSL As Boolean) As Boolean
            Try
                CLS_Email.SendEmailMessage(SmtpServer, CInt(SmtpPort), SmtpLogin, SmtpPass, StrFrom, DisplayNameFrom, StrTo, StrSubject, StrMessage, HighPriority, UseHTML, AttachFileList, EnableSSL)
                Return True
            Catch ex As Exception
                Throw New Exception(ex.Message)
            End Try
        End Function

#End Region

#Region "Other Methods"
        ''' <summary>
        ''' Has no access modifier, which makes it Public in a VB class.
        ''' </summary>
        Function FindBy(MessageInfo As CLS_MessageInfo) As List(Of CLS_MessageInfo)
            Return DataObject.FindBy(MessageInfo)
        End Function

        ''' <summary>
        ''' Either returns True or throws. Every exception, including the ones raised below, is
        ''' caught once, written to the console with a prefix and rethrown as a new Exception.
        ''' </summary>
        Function ConfigurationIsValid(MessageInfo As CLS_MessageInfo) As Boolean
            Try
                If MessageInfo IsNot Nothing Then
                    If MessageInfo.DestinationId <= 0 Then
                        Throw New Exception("Debe Seleccionar un Mensaje o Aviso de Sistema")
                    End If
                    ' HTML mail needs both the HTML body and a subject, while every other type
                    ' only needs the plain Message text.
                    If MessageInfo.MessageType = CLS_MessageInfo.eMessageType.HTMLMail Then
                        If String.IsNullOrEmpty(MessageInfo.HTMLField) Then
                            Throw New Exception("El mensaje a enviar no puede estar vacío o sin formato.")
                        End If
                        If String.IsNullOrEmpty(MessageInfo.Asunto) Then
                            Throw New Exception("Debe introducir Asunto.")
                        End If
                    Else
                        If String.IsNullOrEmpty(MessageInfo.Message) Then
                            Throw New Exception("El mensaje a enviar no puede estar vacío.")
                        End If
                    End If
                    If MessageInfo.SenderId <= 0 Then
                        Throw New Exception("Error en el id del Remitente")
                    End If
                    If String.IsNullOrEmpty(MessageInfo.SenderName) Then
                        Throw New Exception("Error en el nombre del Remitente")
                    End If
                    If MessageInfo.MessageType = CLS_MessageInfo.eMessageType.Notification Then
                        ' The 1950 floor also rejects an unset Date, whose default is year 1.
                        If MessageInfo.InitialDate < New Date(1950, 1, 1) Then
                            Throw New Exception("Debe introducir una Fecha de Inicio válida")
                        End If
                        If MessageInfo.FinalDate < New Date(1950, 1, 1) Then
                            Throw New Exception("Debe introducir una Fecha Final vÃ¡lidat")
                        End If
                        ' Corrects the caller's object in place instead of rejecting it. For
                        ' example, a start of 10:00 and an end of 9:00 becomes an end of 10:30.
                        If MessageInfo.InitialDate > MessageInfo.FinalDate Then
                            MessageInfo.FinalDate = MessageInfo.InitialDate.AddMinutes(30)
                        End If
                    End If
                    Return True
                Else
                    Throw New Exception("No se puede comprobar configuraci?- de un objeto nulo")
                End If
            Catch ex As Exception
                Dim mensaje = String.Format("Se ha producido un error al comprobar configuraci?-: {0}", ex.Message)
                Console.WriteLine(mensaje)
                Throw New Exception(mensaje)
            End Try
        End Function

#End Region

#Region "Aditional Query"

        ''' <summary>
        ''' Returns the data layer's result unchanged.
        ''' </summary>
        Public Function Delete(MessageId As Integer) As Integer
            Return DataObject.Delete(MessageId)
        End Function
        Public Function GetFlagsByUser(UserId As Integer) As List(Of CLS_MessageInfo)
            Return DataObject.GetFlagsByUser(UserId)
        End Function
        ''' <summary>
        ''' Keyed by sender rather than by destination, unlike GetAllMessageByUser.
        ''' </summary>
        Public Function GetAllSendedMessageByUser(SenderId As Integer) As DataTable
            Return DataObject.GetAllSendedMessageByUser(SenderId)
        End Function
        Public Function SetNotReaded(Id As Integer) As Integer
            Return DataObject.SetNotReaded(Id)
        End Function
        ''' <summary>
        ''' Takes no user or id, so its scope is whatever the data layer applies.
        ''' </summary>
        Public Sub DeleteAllMessage()
            DataObject.DeleteAllMessage()
        End Sub
        Public Function DeleteSendedMail(Id As Integer) As Integer
            Return DataObject.DeleteSendedMail(Id)
        End Function

#End Region

    End Class
End Namespace
