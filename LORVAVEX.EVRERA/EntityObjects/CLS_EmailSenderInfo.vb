' Carries the settings and content for sending one email: server connection, credentials,
' recipients, attachments and formatting flags, with no logic of its own.
Imports System.Collections.Specialized

Namespace EntityObjects

    Public Class CLS_EmailSenderInfo

#Region "Variables"

#End Region

#Region "Propiedades"

        Public Property SmtpServer As String
        Public Property SmtpPort As Integer
        Public Property SmtpLogin As String
        Public Property SmtpPassword As String
        ''' <summary>
        ''' Both StringCollection properties start as Nothing, so a collection must be assigned
        ''' before items are added.
        ''' </summary>
        Public Property ReceiverList As StringCollection
        Public Property Sender As String
        Public Property DisplayName As String
        Public Property Subject As String
        Public Property Body As String
        Public Property HighPriority As Boolean
        Public Property UseHtml As Boolean
        Public Property AttachmentList As StringCollection
        Public Property EnableSSL As Boolean


#End Region

#Region "Constructor"

#End Region

#Region "Métodos"

#End Region

#Region "Eventos"

#End Region

    End Class

End Namespace
