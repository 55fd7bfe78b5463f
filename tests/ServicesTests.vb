Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.DbMinetraWS
Imports Xunit

Public Class ServicesTests

    ' Under Mono, building a SOAP proxy hands the process's configuration over to System.Web (web.config), after
    ' which WCF clients built from app.config find no endpoints; so the DbMinetraWS job runs in its own AppDomain.
    <Fact>
    Public Sub DbMinetraWSClientSavesProjectAndReadsItBack()
        Dim domain = AppDomain.CreateDomain("DbMinetraWS", Nothing, AppDomain.CurrentDomain.SetupInformation)
        Try
            Dim job = CType(domain.CreateInstanceAndUnwrap(GetType(DbMinetraWSJob).Assembly.FullName, GetType(DbMinetraWSJob).FullName), DbMinetraWSJob)
            Assert.Equal({"Hotel", "Hotel", "True", "Hotel"}, job.Run(18732))
        Finally
            AppDomain.Unload(domain)
        End Try
    End Sub

    <Fact>
    Public Sub MailSettingsClientGetsTheAccountOfACode()
        Dim client As New MinetraConfig.ServiceClient()
        Dim host = StubServers.MinetraConfigService.Start(client.Endpoint.Address.Uri.Port)
        Try
            Dim account = client.GetEmail("NOTIFY", "LIC-1")
            Assert.Equal("avisos@localhost", account.Email)
            Assert.Equal(18725.0, account.Port)
            client.Close()
        Finally
            host.Close()
        End Try
    End Sub

End Class

' SaveProject, then GetProject, GetProjects and GetProjectsAsync through the proxy pointed at the stand-in.
Public Class DbMinetraWSJob
    Inherits MarshalByRefObject

    Public Function Run(ByVal port As Integer) As String()
        Dim host = StubServers.DbMinetraWSService.Start(port)
        Try
            Dim client As New Service() With {.AuthHeaderValue = New AuthHeader With {.UserName = "root", .Password = "pw"}}
            client.Url = host.Description.Endpoints(0).Address.Uri.ToString()
            Dim id = client.SaveProject(New CLS_ProjectInfo With {.ProjectName = "Hotel", .LicenseSerial = "LIC-1"})
            Dim done As New TaskCompletionSource(Of GetProjectsCompletedEventArgs)
            AddHandler client.GetProjectsCompleted, Sub(s, e) done.SetResult(e)
            client.GetProjectsAsync("LIC-1")
            done.Task.Wait(10000)
            Dim all = client.GetProjects("LIC-1")
            Return {client.GetProject("LIC-1", id).ProjectName, all.Single().ProjectName, (all(0).Id = id).ToString(), done.Task.Result.Result.Single().ProjectName}
        Finally
            host.Close()
        End Try
    End Function

End Class
