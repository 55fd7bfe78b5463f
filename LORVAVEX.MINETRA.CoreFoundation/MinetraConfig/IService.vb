Option Strict Off
Option Explicit On

Namespace MinetraConfig

    ''' <summary>
    ''' The mail-settings service's contract, as ServiceClient calls it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="MinetraConfig.IService")>
    Public Interface IService

        ''' <summary>
        ''' Both methods carry the same Action and ReplyAction, so they reach one service operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/GetEmail", ReplyAction:="http://tempuri.org/IService/GetEmailResponse")>
        Function GetEmail(ByVal code As String, ByVal license As String) As CLS_Email_Info

        ''' <summary>
        ''' Same operation as GetEmail, but returns a Task the caller awaits instead of blocking for
        ''' the reply.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/GetEmail", ReplyAction:="http://tempuri.org/IService/GetEmailResponse")>
        Function GetEmailAsync(ByVal code As String, ByVal license As String) As System.Threading.Tasks.Task(Of CLS_Email_Info)

    End Interface

End Namespace
