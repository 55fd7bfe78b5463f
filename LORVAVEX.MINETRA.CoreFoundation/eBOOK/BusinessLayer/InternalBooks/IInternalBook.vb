Namespace eBOOK.BusinessLayer.InternalBooks
    ''' <summary>
    ''' A book the program defines for itself: its name, description and template version, and the
    ''' structure its storage is built from.
    ''' </summary>
    Public Interface IInternalBook
        ReadOnly Property BookName As String
        ReadOnly Property BookDescription As String
        ReadOnly Property Version As String
        ReadOnly Property FixedHeaderTable As Boolean
        Function GetBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
    End Interface
End Namespace
