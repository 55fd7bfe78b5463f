' Stand-in for the MinetraConfig mail-settings service (WCF, basicHttpBinding, contract IService in
' http://tempuri.org/), the server that CoreFoundation's MinetraConfig.ServiceClient calls. GetEmail answers the
' account of the given code from MailAccounts.xml, which ships beside it (loopback SMTP values); an unknown code
' answers Nothing. The licence argument selects nothing.
Imports LORVAVEX.MINETRA.CoreFoundation.MinetraConfig

' The wire contract of MinetraConfig.IService without its client-only GetEmailAsync (same name, namespace, action).
<ServiceContract([Namespace]:="http://tempuri.org/", Name:="IService")>
Public Interface IMinetraConfig
    <OperationContract()> Function GetEmail(ByVal code As String, ByVal license As String) As CLS_Email_Info
End Interface

Public Class MinetraConfigService
    Implements IMinetraConfig

    Public Shared Function Start(ByVal port As Integer) As ServiceHost
        Dim host As New ServiceHost(GetType(MinetraConfigService))
        ' Exact: without it Mono's listener binds every address (0.0.0.0), not only 127.0.0.1.
        host.AddServiceEndpoint(GetType(IMinetraConfig), New BasicHttpBinding() With {.HostNameComparisonMode = HostNameComparisonMode.Exact}, "http://127.0.0.1:" & port & "/MinetraConfig/Service.svc")
        host.Open()
        Return host
    End Function

    Public Function GetEmail(ByVal code As String, ByVal license As String) As CLS_Email_Info Implements IMinetraConfig.GetEmail
        Dim file = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MailAccounts.xml")
        Dim account = XDocument.Load(file).Root.Elements("Account").FirstOrDefault(Function(a) a.@Code = code)
        If account Is Nothing Then Return Nothing
        Return New CLS_Email_Info With {.Id = CInt(account.@Id), .Code = account.@Code, .Name = account.@Name,
            .Description = account.@Description, .Email = account.@Email, .Password = account.@Password,
            .Server = account.@Server, .Port = CDbl(account.@Port), .SSL = CBool(account.@SSL)}
    End Function

End Class
