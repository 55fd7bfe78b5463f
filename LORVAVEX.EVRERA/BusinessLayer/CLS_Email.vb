Namespace BusinessLayer
    ''' <summary>
    ''' Sends mail through an SMTP server with System.Net.Mail. Both senders fill a
    ''' CLS_EmailSenderInfo and hand it to Send; errors from the server are thrown to the caller.
    ''' </summary>
    Public NotInheritable Class CLS_Email

        Public Shared Function IsValidEmailAddress(Email As String) As Boolean
            Try
                Return New Net.Mail.MailAddress(Email).Address = Email
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' ReceiverList must not be Nothing, because ToArray is called on it; AttachmentList may be
        ''' Nothing. No alternate view is passed, so the mail holds only Body.
        ''' </summary>
        Public Shared Sub SendEmailMessage(SmtpServer As String, SmtpPort As Integer, SmtpLogin As String, SmtpPassword As String, Sender As String, DisplayName As String, ReceiverList As List(Of String), Subject As String, Body As String, HighPriority As Boolean, UseHtml As Boolean, AttachmentList As List(Of String), EnableSSL As Boolean)
            Dim Info As New EntityObjects.CLS_EmailSenderInfo With {.SmtpServer = SmtpServer, .SmtpPort = SmtpPort, .SmtpLogin = SmtpLogin, .SmtpPassword = SmtpPassword, .Sender = Sender, .DisplayName = DisplayName,
                .ReceiverList = New Specialized.StringCollection(), .Subject = Subject, .Body = Body, .HighPriority = HighPriority, .UseHtml = UseHtml, .AttachmentList = New Specialized.StringCollection(), .EnableSSL = EnableSSL}
            Info.ReceiverList.AddRange(ReceiverList.ToArray())
            ' The attachment collection is always created, so Send sees an empty collection rather
            ' than Nothing when no files are given.
            If AttachmentList IsNot Nothing Then Info.AttachmentList.AddRange(AttachmentList.ToArray())
            Send(Info, Nothing)
        End Sub

        ''' <summary>
        ''' Sends the appointment as a mail whose text is Body, with an iCalendar (text/calendar)
        ''' alternate view that calendar clients can add; ScheduleCode is the event's UID.
        ''' </summary>
        Public Shared Sub SendNotificationEmail(SmtpServer As String, SmtpPort As Integer, SmtpLogin As String, SmtpPassword As String, EnableSSL As Boolean, Sender As String, Receiver As String, ScheduleCode As String, Subject As String, Body As String, StartDate As Date, EndDate As Date, Location As String)
            ' DisplayName, UseHtml, HighPriority and AttachmentList keep their defaults here, so
            ' the body is plain text at normal priority. AttachmentList stays Nothing, which is
            ' why Send checks it.
            Dim Info As New EntityObjects.CLS_EmailSenderInfo With {.SmtpServer = SmtpServer, .SmtpPort = SmtpPort, .SmtpLogin = SmtpLogin, .SmtpPassword = SmtpPassword, .Sender = Sender,
                .ReceiverList = New Specialized.StringCollection() From {Receiver}, .Subject = Subject, .Body = Body, .EnableSSL = EnableSSL}
            ' Escapes text for iCalendar. Backslash goes first so the backslashes added later are
            ' not doubled, and vbCrLf is replaced before vbLf so a CRLF becomes one "\n" and no CR
            ' is left behind. For example, "a;b,c" becomes "a\;b\,c", and Nothing becomes "".
            Dim Text = Function(s As String) If(s, "").Replace("\", "\\").Replace(";", "\;").Replace(",", "\,").Replace(vbCrLf, "\n").Replace(vbLf, "\n")
            ' Times are written in UTC with a literal T and Z, as yyyyMMddTHHmmssZ;
            ' ToUniversalTime treats a Date of unspecified kind as local time.
            Dim Stamp = Function(d As Date) d.ToUniversalTime().ToString("yyyyMMdd\THHmmss\Z")
            ' Lines are joined with CRLF, and the final empty item makes the text end with a CRLF.
            ' Sender is inserted as it stands, without escaping.
            Dim Calendar = String.Join(vbCrLf, "BEGIN:VCALENDAR", "VERSION:2.0", "PRODID:-//LORVAVEX//EVRERA//ES", "METHOD:REQUEST", "BEGIN:VEVENT",
                "UID:" & Text(ScheduleCode), "DTSTAMP:" & Stamp(Date.Now), "DTSTART:" & Stamp(StartDate), "DTEND:" & Stamp(EndDate), "ORGANIZER:mailto:" & Sender,
                "SUMMARY:" & Text(Subject), "DESCRIPTION:" & Text(Body), "LOCATION:" & Text(Location), "END:VEVENT", "END:VCALENDAR", "")
            Dim CalendarType As New Net.Mime.ContentType("text/calendar") With {.CharSet = "utf-8"}
            ' The method=REQUEST parameter matches the METHOD:REQUEST line inside the calendar
            ' text.
            CalendarType.Parameters.Add("method", "REQUEST")
            Send(Info, Net.Mail.AlternateView.CreateAlternateViewFromString(Calendar, CalendarType))
        End Sub

        ''' <summary>
        ''' Builds the whole message, sends it once and disposes it. A bad sender, recipient or
        ''' attachment path throws before any connection is made.
        ''' </summary>
        Private Shared Sub Send(Info As EntityObjects.CLS_EmailSenderInfo, View As Net.Mail.AlternateView)
            Using Message As New Net.Mail.MailMessage()
                Message.From = New Net.Mail.MailAddress(Info.Sender, Info.DisplayName)
                For Each Receiver In Info.ReceiverList
                    ' MailAddressCollection.Add parses its string, so one entry may hold several
                    ' comma-separated addresses. An invalid entry throws FormatException.
                    Message.To.Add(Receiver)
                Next
                Message.Subject = Info.Subject
                Message.Body = Info.Body
                Message.IsBodyHtml = Info.UseHtml
                Message.Priority = If(Info.HighPriority, Net.Mail.MailPriority.High, Net.Mail.MailPriority.Normal)
                If Info.AttachmentList IsNot Nothing Then
                    For Each File In Info.AttachmentList
                        ' Each attachment opens its file by path, so a missing file throws here;
                        ' disposing the message releases the attachments and the view.
                        Message.Attachments.Add(New Net.Mail.Attachment(File))
                    Next
                End If
                If View IsNot Nothing Then Message.AlternateViews.Add(View)
                Using Client As New Net.Mail.SmtpClient(Info.SmtpServer, Info.SmtpPort)
                    Client.EnableSsl = Info.EnableSSL
                    ' Credentials are set only when a login is given; otherwise the client sends
                    ' without setting any.
                    If Not String.IsNullOrEmpty(Info.SmtpLogin) Then Client.Credentials = New Net.NetworkCredential(Info.SmtpLogin, Info.SmtpPassword)
                    ' Send is synchronous. Server errors propagate to the caller after both Using
                    ' blocks have disposed their objects.
                    Client.Send(Message)
                End Using
            End Using
        End Sub

    End Class
End Namespace
