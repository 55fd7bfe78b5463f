' Wraps a response info as the argument that GralCallBack handlers receive.
Namespace BackgroundTask
Public Class CLS_BackgroundResponse

    Public ReadOnly Property Response As CLS_BackgroundResponseInfo
    Public Sub New(_Response As CLS_BackgroundResponseInfo)
        Me.Response = _Response
    End Sub

End Class
End Namespace
