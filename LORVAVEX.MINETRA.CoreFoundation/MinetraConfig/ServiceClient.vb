Option Strict Off
Option Explicit On



Namespace MinetraConfig


    ''' <summary>
    ''' Forwards each email lookup by code and license, unchanged, to a remote service through the
    ''' channel that the WCF ClientBase base class manages, in either a blocking or a task-based
    ''' form.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),
     System.Diagnostics.DebuggerStepThroughAttribute()>
    Public Class ServiceClient
        Inherits System.ServiceModel.ClientBase(Of LORVAVEX.MINETRA.CoreFoundation.MinetraConfig.IService)
        Implements LORVAVEX.MINETRA.CoreFoundation.MinetraConfig.IService


        ''' <summary>
        ''' Blocks the caller until the reply arrives or the binding's send timeout elapses.
        ''' </summary>
        Public Function GetEmail(ByVal code As String, ByVal license As String) As CLS_Email_Info Implements IService.GetEmail
            ' Communication failures and service faults are thrown from this call as exceptions.
            Return MyBase.Channel.GetEmail(code, license)
        End Function

        ''' <summary>
        ''' Returns at once with a task; errors appear only when the task is awaited or inspected.
        ''' </summary>
        Public Function GetEmailAsync(ByVal code As String, ByVal license As String) As System.Threading.Tasks.Task(Of CLS_Email_Info) Implements IService.GetEmailAsync
            Return MyBase.Channel.GetEmailAsync(code, license)
        End Function


    End Class



End Namespace
