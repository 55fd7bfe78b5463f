' Stand-in for the Guardata account service (WCF, basicHttpBinding, contract GuardataService.IService),
' the server that Chk_Net's GuardataService.ServiceClient calls. Contacts are kept in memory and looked up for
' real; activation (ActivateUser) and purchase (RegisterGuardataPurchase) always refuse with a fault.
Imports LORVAVEX.MINETRA.WinForms.Chk_Net.GuardataService

''' <summary>
''' Single is required because Start passes ServiceHost an instance; that one object holds the
''' contacts and the id counter for the life of the host.
''' </summary>
<ServiceBehavior(InstanceContextMode:=InstanceContextMode.Single)>
Public Class GuardataServer
    Implements IService

    ' The stand-in's own settings, answered by GetGuardataConnectionInfo.
    Private Const SettingServer As String = "127.0.0.1"
    Private Const SettingLogin As String = "guardata"
    Private Const SettingPassword As String = "guardata"

    Private ReadOnly contacts As New Dictionary(Of Integer, ContactInfo)
    Private lastId As Integer

    Public Shared Function Start(ByVal port As Integer) As ServiceHost
        Dim host As New ServiceHost(New GuardataServer())
        ' Exact: without it Mono's listener binds every address (0.0.0.0), not only 127.0.0.1.
        host.AddServiceEndpoint(GetType(IService), New BasicHttpBinding() With {.HostNameComparisonMode = HostNameComparisonMode.Exact}, "http://127.0.0.1:" & port & "/GuardataService/Service.svc")
        host.Open()
        Return host
    End Function

    Private Function Find(ByVal match As Func(Of ContactInfo, Boolean)) As ContactInfo
        Return contacts.Values.FirstOrDefault(match)
    End Function

    Private Shared Function Same(ByVal a As String, ByVal b As String) As Boolean
        Return String.Equals(a, b, StringComparison.OrdinalIgnoreCase)
    End Function

    Public Sub DoWork() Implements IService.DoWork
    End Sub

    Public Function HelloWorld() As String Implements IService.HelloWorld
        Return "Hello World"
    End Function

    Public Function GetUser(ByVal User As String) As ContactInfo Implements IService.GetUser
        Return Find(Function(c) Same(c.UserName, User))
    End Function

    Public Function GetUserById(ByVal UserId As Integer) As ContactInfo Implements IService.GetUserById
        Return Find(Function(c) c.Id = UserId)
    End Function

    Public Function ActivateUser(ByVal UserId As Integer) As ContactInfo Implements IService.ActivateUser
        Throw New FaultException("Activation is refused by the stand-in.")
    End Function

    Public Function ContactConfigurationIsValid(ByVal ContactInfo As ContactInfo) As Boolean Implements IService.ContactConfigurationIsValid
        If String.IsNullOrWhiteSpace(ContactInfo.UserName) OrElse String.IsNullOrWhiteSpace(ContactInfo.Email) OrElse String.IsNullOrEmpty(ContactInfo.Password) Then Return False
        Return Find(Function(c) c.Id <> ContactInfo.Id AndAlso (Same(c.UserName, ContactInfo.UserName) OrElse Same(c.Email, ContactInfo.Email))) Is Nothing
    End Function

    Public Function ContactEmailExists(ByVal Email As String) As Boolean Implements IService.ContactEmailExists
        Return Find(Function(c) Same(c.Email, Email)) IsNot Nothing
    End Function

    Public Function ContactUserNameExists(ByVal UserName As String) As Boolean Implements IService.ContactUserNameExists
        Return Find(Function(c) Same(c.UserName, UserName)) IsNot Nothing
    End Function

    Public Function SaveContact(ByVal ContactInfo As ContactInfo) As Integer Implements IService.SaveContact
        ' Id 0 marks a new contact, which takes the next counter value. Any other Id must already
        ' be kept or the call faults, so no contact can be created under an id the caller chose.
        If ContactInfo.Id = 0 Then
            lastId += 1
            ContactInfo.Id = lastId
        ElseIf Not contacts.ContainsKey(ContactInfo.Id) Then
            Throw New FaultException("No contact with id " & ContactInfo.Id & ".")
        End If
        contacts(ContactInfo.Id) = ContactInfo
        Return ContactInfo.Id
    End Function

    Public Function RegisterGuardataPurchase(ByVal GuardataUserId As Integer, ByVal LicenseOrderId As Integer) As Boolean Implements IService.RegisterGuardataPurchase
        Throw New FaultException("Purchase registration is refused by the stand-in.")
    End Function

    Public Function GetGuardataConnectionInfo() As ConnectionInfo Implements IService.GetGuardataConnectionInfo
        Return New ConnectionInfo With {.Server = SettingServer, .Login = SettingLogin, .Password = SettingPassword}
    End Function

End Class
