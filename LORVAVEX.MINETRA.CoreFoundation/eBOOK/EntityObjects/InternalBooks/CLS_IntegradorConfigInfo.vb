' Holds one configuration record as plain auto-implemented properties, with a nested FieldName
' class giving the column name for each property so code that reads or writes these records can
' use the constants instead of literal text. The class has no behaviour of its own; callers set
' and read the values directly, and nothing here checks them.
Namespace eBook.EntityObjects.InternalBooks

    Public Class CLS_IntegradorConfigInfo

#Region " Constants "

        Public Class FieldName
            ''' <summary>
            ''' Id maps to the column num_doc rather than one named Id; every other constant matches
            ''' its property name, so renaming a property leaves its column unchanged unless the
            ''' constant is edited too.
            ''' </summary>
            Public Const Id As String = "num_doc"
            Public Const Clave As String = "Clave"
            Public Const Nombre As String = "Nombre"
            Public Const Descripcion As String = "Descripcion"
            Public Const UsarAgenda As String = "UsarAgenda"
            Public Const BookId As String = "BookId"
            Public Const ViewId As String = "ViewId"
            Public Const ScheduleId As String = "ScheduleId"
            Public Const ShowEmailButton As String = "ShowEmailButton"
            Public Const SysAdd As String = "SysAdd"
            Public Const NoAdd As String = "NoAdd"
            Public Const SysEdit As String = "SysEdit"
            Public Const NoEdit As String = "NoEdit"
            Public Const SysDelete As String = "SysDelete"
            Public Const NoDelete As String = "NoDelete"
            Public Const SysTracing As String = "SysTracing"
            Public Const NoTracing As String = "NoTracing"
            Public Const SysTools As String = "SysTools"
            Public Const NoTools As String = "NoTools"
            Public Const AutoSummaryTypeNum As String = "AutoSummaryTypeNum"
        End Class

#End Region

#Region " Members "

        Public Property Id As Integer
        Public Property Clave As String
        Public Property Nombre As String
        Public Property Descripcion As String
        Public Property UsarAgenda As Boolean
        Public Property BookId As Integer
        Public Property ViewId As Integer
        Public Property ScheduleId As Integer
        Public Property ShowEmailButton As Boolean
        ''' <summary>
        ''' The Sys and No settings are Integer, unlike UsarAgenda, ShowEmailButton and
        ''' AutoSummaryTypeNum, which are Boolean; any of them left unset reads as 0 or False.
        ''' </summary>
        Public Property SysAdd As Integer
        Public Property NoAdd As Integer
        Public Property SysEdit As Integer
        Public Property NoEdit As Integer
        Public Property SysDelete As Integer
        Public Property NoDelete As Integer
        Public Property SysTracing As Integer
        Public Property NoTracing As Integer
        Public Property SysTools As Integer
        Public Property NoTools As Integer
        Public Property AutoSummaryTypeNum As Boolean

#End Region

    End Class

End Namespace
