Imports Xunit
Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.EntityObjects

''' <summary>
''' xUnit facts for the ABCP business classes CLS_Message and CLS_Permission, covering the
''' validation messages, Save of Nothing, and SMTP delivery to a local sink process.
''' </summary>
Public Class AbcpTests

    <Fact>
    Public Sub MessageConfigurationIsValidRejectsIncompleteMessagesAndRepairsAnInvertedRange()
        Dim Message As New CLS_Message()
        ' Fails builds a message with a destination, text, sender id, sender name and start date,
        ' applies one change, and requires ConfigurationIsValid to throw an Exception with the
        ' shared prefix that also contains Text; the fragments stop before accented letters.
        Dim Fails = Sub(Change As Action(Of CLS_MessageInfo), Text As String)
                        Dim Info As New CLS_MessageInfo With {.DestinationId = 1, .Message = "m", .SenderId = 2, .SenderName = "s", .InitialDate = New Date(2020, 1, 1, 10, 0, 0)}
                        Change(Info)
                        Dim Thrown = Assert.Throws(Of Exception)(Function() Message.ConfigurationIsValid(Info))
                        Assert.StartsWith("Se ha producido un error al comprobar configuraci", Thrown.Message)
                        Assert.Contains(Text, Thrown.Message)
                    End Sub
        ' Nothing is checked on its own because Fails always passes a built object, and the thrown
        ' text must mention "objeto nulo".
        Assert.Contains("objeto nulo", Assert.Throws(Of Exception)(Function() Message.ConfigurationIsValid(Nothing)).Message)
        Fails(Sub(i) i.DestinationId = 0, "Debe Seleccionar")
        ' With HTMLMail and no HTMLField the failure is "sin formato"; once HTMLField is set, the
        ' next case fails on the missing subject instead, so the format check is reported first.
        Fails(Sub(i) i.MessageType = CLS_MessageInfo.eMessageType.HTMLMail, "sin formato")
        Fails(Sub(i)
                  i.MessageType = CLS_MessageInfo.eMessageType.HTMLMail
                  i.HTMLField = "<p>m</p>"
              End Sub, "Debe introducir Asunto")
        Fails(Sub(i) i.Message = "", "no puede estar vac")
        Fails(Sub(i) i.SenderId = 0, "id del Remitente")
        Fails(Sub(i) i.SenderName = Nothing, "nombre del Remitente")
        ' Both Notification cases lack FinalDate, yet the 1949-12-31 start fails on "Fecha de
        ' Inicio", so the start date is reported before the end date.
        Fails(Sub(i) i.MessageType = CLS_MessageInfo.eMessageType.Notification, "Fecha Final")
        Fails(Sub(i)
                  i.MessageType = CLS_MessageInfo.eMessageType.Notification
                  i.InitialDate = New Date(1949, 12, 31)
              End Sub, "Fecha de Inicio")

        ' Start 10:00 and end 9:00 are inverted; validation must pass and rewrite FinalDate to
        ' 10:30, which is the start plus 30 minutes.
        Dim Inverted As New CLS_MessageInfo With {.MessageType = CLS_MessageInfo.eMessageType.Notification, .DestinationId = 1, .Message = "m", .SenderId = 2,
            .SenderName = "s", .InitialDate = New Date(2020, 1, 1, 10, 0, 0), .FinalDate = New Date(2020, 1, 1, 9, 0, 0)}
        Assert.True(Message.ConfigurationIsValid(Inverted))
        Assert.Equal(New Date(2020, 1, 1, 10, 30, 0), Inverted.FinalDate)
    End Sub

    <Fact>
    Public Sub SaveOfNothingThrowsWithItsPrefix()
        ' Each class must throw on Save(Nothing), but with a different prefix.
        Assert.StartsWith("No se puede guardar un elemento vac", Assert.Throws(Of Exception)(Function() New CLS_Message().Save(Nothing)).Message)
        Assert.StartsWith("Se ha producido un error al salvar", Assert.Throws(Of Exception)(Function() New CLS_Permission().Save(Nothing)).Message)
    End Sub

    <Fact>
    Public Sub SendByMailDeliversToTheSmtpServer()
        Dim Folder = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        Dim Script = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "smtp_sink.py")
        ' Output is redirected so the test can wait for the sink's "ready" line before sending;
        ' the sink listens on 18725 and writes into Folder.
        Dim Sink = Process.Start(New ProcessStartInfo("/usr/bin/python3", String.Format("""{0}"" 18725 ""{1}""", Script, Folder)) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Try
            Assert.Equal("ready", Sink.StandardOutput.ReadLine())
            ' Only the port varies between the two calls, and it is passed as a string.
            Dim Send = Function(Port As String) New CLS_Message().SendByMail("127.0.0.1", Port, "", "", "sender@example.com", "Sender", New List(Of String) From {"receiver@example.com"}, "Weekly report", "Body", False, False, Nothing, False)
            Assert.True(Send("18725"))
            ' The sink must leave exactly one file under Folder/new, carrying the recipient and
            ' the subject.
            Dim Mail = IO.File.ReadAllText(IO.Directory.GetFiles(IO.Path.Combine(Folder, "new")).Single())
            Assert.Contains("X-RcptTo: receiver@example.com", Mail)
            Assert.Contains("Subject: Weekly report", Mail)
            ' A port that is not a number must make the same call throw rather than answer False.
            Assert.Throws(Of Exception)(Function() Send("smtp"))
        Finally
            ' This runs even when an assertion fails, so the sink never outlives the test and the
            ' folder is removed if it was created.
            Sink.Kill()
            Sink.WaitForExit()
            If IO.Directory.Exists(Folder) Then IO.Directory.Delete(Folder, True)
        End Try
    End Sub

End Class
