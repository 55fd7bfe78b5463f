Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBOOK.BusinessLayer.DefaultBooks
    ''' <summary>
    ''' A book the program ships with. CLS_Book.VerifyDefaultBookHelps creates each public class
    ''' derived directly from this one and runs VerifyDefault on the one whose Book.Name matches.
    ''' </summary>
    Public MustInherit Class CLS_BaseDefaultBook
        Public Property Book As New CLS_BookInfo

        ''' <summary>
        ''' Adds the book's predefined helps.
        ''' </summary>
        Public MustOverride Sub VerifyDefault()
    End Class
End Namespace
