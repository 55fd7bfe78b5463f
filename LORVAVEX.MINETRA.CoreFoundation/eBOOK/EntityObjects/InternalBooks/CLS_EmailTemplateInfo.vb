' Describes an e-mail template: name, sender, display name, subject, body, program section,
' section id and a web-service flag. Each of these carries ComponentModel attributes that control
' how a property grid shows it. There are also two list properties for file paths and recipients.
' Every annotated property is marked ReadOnly, so a grid shows it without allowing edits, and
' Browsable(False) hides Body, ProgramSec and IdSec from the grid entirely. MailTypes enumerates
' the kinds of mail.
Imports System.ComponentModel

Namespace eBook.EntityObjects.InternalBooks
    Public Class CLS_EmailTemplateInfo

        Public Property Id As Integer

        <Category("Datos")>
        <Browsable(True)>
        <Description("Nombre")>
        <DisplayName("Nombre")>
        <Bindable(True)>
        <DesignOnly(False)>
        <[ReadOnly](True)> Public Property Name As String = String.Empty

        <Category("Datos")>
        <Browsable(True)>
        <Description("Remitente")>
        <DisplayName("Remitente")>
        <Bindable(True)>
        <DesignOnly(False)>
        <[ReadOnly](True)> Public Property EmailSender As String = String.Empty

        <Category("Datos")>
        <Browsable(True)>
        <Description("Nombre a Mostrar")>
        <DisplayName("Nombre a Mostrar")>
        <Bindable(True)>
        <DesignOnly(False)>
        <[ReadOnly](True)> Public Property DisplayName As String = String.Empty

        <Category("Datos")>
        <Browsable(True)>
        <Description("Asunto")>
        <DisplayName("Asunto")>
        <Bindable(True)>
        <DesignOnly(False)>
        <[ReadOnly](True)> Public Property Subject As String = String.Empty

        ''' <summary>
        ''' Body stays Bindable for data binding even though Browsable(False) keeps it out of a
        ''' property grid.
        ''' </summary>
        <Category("Datos")>
        <Browsable(False)>
        <Description("Cuerpo")>
        <DisplayName("Cuerpo del correo")>
        <Bindable(True)>
        <DesignOnly(False)>
        <[ReadOnly](True)> Public Property Body As String = String.Empty

        ''' <summary>
        ''' DesignOnly(True) marks ProgramSec and IdSec as design-time properties in the
        ''' ComponentModel metadata, unlike the other annotated properties.
        ''' </summary>
        <Category("Datos")>
        <Browsable(False)>
        <Description("Seccion del programa")>
        <DisplayName("Seccion del programa")>
        <Bindable(True)>
        <DesignOnly(True)>
        <[ReadOnly](True)> Public Property ProgramSec As String = String.Empty


        <Category("Datos")>
        <Browsable(False)>
        <Description("Id de la seccion")>
        <DisplayName("Id de la seccion")>
        <Bindable(True)>
        <DesignOnly(True)>
        <[ReadOnly](True)> Public Property IdSec As Integer

        <Category("Datos")>
        <Browsable(True)>
        <Description("Indica si el correo debe usarse mediante el webservice de minetra.")>
        <DisplayName("Enviar x WebService")>
        <Bindable(True)>
        <DesignOnly(False)>
        <[ReadOnly](True)> Public Property SendViaMinetraWebService As Boolean

        ''' <summary>
        ''' Neither list has an initializer, so both are Nothing on a new instance and must be
        ''' assigned before calling Add.
        ''' </summary>
        Public Property FilesPath As List(Of String)
        Public Property Destinatarios As List(Of String)

        ''' <summary>
        ''' Members start at 1, so an unassigned MailTypes variable holds 0, which matches no named
        ''' member.
        ''' </summary>
        Public Enum MailTypes
            Minetra = 1
            Integrador = 2
            ValidaNET = 3
            ReciboNET = 4
        End Enum
    End Class
End Namespace
