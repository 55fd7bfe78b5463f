Namespace eBOOK.BusinessLayer.InternalBooks
    ''' <summary>
    ''' Base class of the internal books' business objects (each also implements IInternalBook).
    ''' </summary>
    Public MustInherit Class CLS_InternalBook
    End Class
End Namespace
