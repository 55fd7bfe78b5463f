Imports Xunit
Imports LORVAVEX.MINETRA.CoreFoundation.Estuder.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.BusinessLayer

Public Class EstuderTests

    Private Const Unreachable As String = "Data Source=127.0.0.1,1;Initial Catalog=x;User ID=x;Password=x;Connect Timeout=1"

    <Fact>
    Public Sub ProductInfoSaveFailures()
        Dim Product As New CLS_ProductInfo() With {.ConnectionString = Unreachable}
        Assert.StartsWith("Can't save record. ", Assert.Throws(Of Exception)(Function() Product.Save(Nothing)).Message)
        Assert.Equal(-1, Product.Save())
    End Sub

    ' Under Mono a SOAP proxy hands the process's configuration over to System.Web, which would hide
    ' the test config's WCF endpoints from the other tests: the report runs in its own AppDomain.
    <Fact>
    Public Sub LicenceServerRefusesInstalledVersion()
        Dim Domain = AppDomain.CreateDomain("Licence", Nothing, AppDomain.CurrentDomain.SetupInformation)
        Try
            Dim Job = CType(Domain.CreateInstanceAndUnwrap(GetType(LicenceJob).Assembly.FullName, GetType(LicenceJob).FullName), LicenceJob)
            Assert.False(Job.Run())
        Finally
            AppDomain.Unload(Domain)
        End Try
    End Sub

    <Fact>
    Public Sub GetMenuOptionWrapsFailure()
        Dim Menu As New CLS_MENU_FILE(Unreachable)
        Assert.StartsWith("Exception to get Option Menu(", Assert.Throws(Of Exception)(Function() Menu.GetMenuOption(1)).Message)
    End Sub

End Class

' CLS_LicenseServiceProxy.UpdateProjectVersion against the refusing licence stand-in.
Public Class LicenceJob
    Inherits MarshalByRefObject

    Public Function Run() As Boolean
        ' Mono's settings provider does not read this assembly's config under the test host: the URL
        ' setting the SOAP client reads is set in memory instead.
        Dim Settings As Configuration.ApplicationSettingsBase = GetType(CLS_LicenseServiceProxy).Assembly.GetType("LORVAVEX.MINETRA.CoreFoundation.My.MySettings").GetProperty("Default").GetValue(Nothing)
        Settings("MinetraLicenseService_Service") = "http://127.0.0.1:18734/MinetraLicenseService/Service.asmx"
        Dim Host = StubServers.LicenseService.Start(18734)
        Try
            Return New CLS_LicenseServiceProxy().UpdateProjectVersion("P01", "5.2.3.0")
        Finally
            Host.Close()
        End Try
    End Function

End Class
