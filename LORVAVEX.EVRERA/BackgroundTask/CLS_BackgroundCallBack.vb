' Runs a caller-supplied thread in the background and passes its reports back to the
' synchronization context captured at construction, where GralCallBack is raised. The worker calls
' FireEvent with a response info, and cancellation works only if the worker polls
' CancellationPending.
Namespace BackgroundTask
Public Class CLS_BackgroundCallBack

    Public ReadOnly SyncContext As System.Threading.SynchronizationContext

    Public Event GralCallBack As EventHandler(Of CLS_BackgroundResponse)
    Public Property obj As Object

    Public Property ThreadToRun As System.Threading.Thread

    Private _CancellationPending As Boolean
    Public ReadOnly Property CancellationPending As Boolean
        Get
            Return _CancellationPending
        End Get
    End Property

    Public Sub New()
        ' Captured here, so handlers run on the creating thread's context, such as the UI thread.
        SyncContext = System.ComponentModel.AsyncOperationManager.SynchronizationContext
    End Sub
    Public Sub New(_obj As Object)
        Me.obj = _obj
        SyncContext = System.ComponentModel.AsyncOperationManager.SynchronizationContext
    End Sub

    Private Sub OnCallBack(ByVal response As CLS_BackgroundResponse)
        ' Handlers receive obj as sender when it is set, otherwise this instance.
        RaiseEvent GralCallBack(If(Me.obj, Me), response)
    End Sub

    Public Sub RunMethod()
        ' Reset so that an earlier CancelTask does not stop a new run.
        _CancellationPending = False
        If (Not Me.ThreadToRun Is Nothing) Then
            ' A background thread does not keep the process alive when it exits.
            Me.ThreadToRun.IsBackground = True
            Me.ThreadToRun.Start()
        End If
    End Sub
    Public Sub RunMethod(_ThreadToRun As System.Threading.Thread)
        Me.ThreadToRun = _ThreadToRun
        Me.RunMethod()
    End Sub

    Public Sub FireEvent(ByVal ResponseInfo As CLS_BackgroundResponseInfo)
        ' Post queues the event and returns without waiting for handlers.
        SyncContext.Post(Sub(state) OnCallBack(New CLS_BackgroundResponse(ResponseInfo)), Nothing)
    End Sub

    Public Sub CancelTask()
        Me._CancellationPending = True
    End Sub

    Public Sub Abort()
        Me.ThreadToRun.Abort()
    End Sub

End Class
End Namespace
