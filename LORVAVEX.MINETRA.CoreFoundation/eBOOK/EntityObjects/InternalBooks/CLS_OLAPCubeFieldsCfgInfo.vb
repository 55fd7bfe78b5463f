' Holds the display settings of one field in an OLAP cube: the field name, its caption, column
' width, format string, and numeric format type and area, tied to a cube through OLAPCubeId.
Imports System
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.Classifiers
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.SystemParametersAdmImproved
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.AuditTrail
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CategoryMassiveAssignment
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.Dinamic_Forms
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.Repositories
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.Scheduler
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.SDK
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.UserManagement
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.Security
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.Traceability
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.BulkLoad
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.Dashboards

Namespace eBook.EntityObjects.InternalBooks
    Public Class CLS_OLAPCubeFieldsCfgInfo
        ''' <summary>
        ''' Keys for each of the eight properties, mostly lowercase; Id is keyed as num_doc rather
        ''' than by its own name.
        ''' </summary>
        Public Class FieldNames
            Public Const Id As String = "num_doc"
            Public Const OLAPCubeId As String = "OLAPCubeId"
            Public Const FieldName As String = "fieldname"
            Public Const Caption As String = "caption"
            Public Const Width As String = "width"
            Public Const formatString As String = "formatString"
            Public Const formatType As String = "formatType"
            Public Const area As String = "area"
        End Class

        Public Property Id() As Integer
        Public Property OLAPCubeId() As Integer
        Public Property FieldName() As String = String.Empty
        Public Property Caption() As String = String.Empty
        ''' <summary>
        ''' A new field starts 112 units wide unless a caller sets another width; FieldName, Caption
        ''' and formatString start empty rather than Nothing, while formatType and area start at 0.
        ''' </summary>
        Public Property Width() As Integer = 112
        Public Property formatString() As String = String.Empty
        ''' <summary>
        ''' Plain integers, not enums, so the property takes any Integer; what each number means is
        ''' left to the code that reads it.
        ''' </summary>
        Public Property formatType() As Integer
        Public Property area() As Integer
    End Class
End Namespace
