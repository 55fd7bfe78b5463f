Imports LORVAVEX.MINETRA.WinForms.Chk_Net.GuardataService
Imports Xunit

Public Class GuardataTests

    <Fact>
    Public Sub ClientFromAppConfigSavesAndFindsContact()
        ' The host listens on 18731. The client is built from its default endpoint configuration,
        ' which must name that port.
        Dim host = StubServers.GuardataServer.Start(18731)
        Try
            Dim client As New ServiceClient()
            Dim id = client.SaveContact(New ContactInfo With {.Name = "Ana Ruiz", .UserName = "aruiz", .Email = "ana@example.org", .Password = "pw"})
            ' The host gives each saved contact a nonzero id.
            Assert.NotEqual(0, id)
            Dim byName = client.GetUser("aruiz")
            ' Lookups by user name and by id must resolve to the same saved contact.
            Assert.Equal(id, byName.Id)
            Assert.Equal("ana@example.org", byName.Email)
            Assert.Equal("aruiz", client.GetUserById(id).UserName)
            Assert.True(client.ContactEmailExists("ana@example.org"))
            ' The client is closed before the host.
            client.Close()
        Finally
            host.Close()
        End Try
    End Sub

End Class
