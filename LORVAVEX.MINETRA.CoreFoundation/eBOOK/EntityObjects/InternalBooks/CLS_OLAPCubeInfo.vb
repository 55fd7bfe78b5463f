' Describes an OLAP cube definition: its name, description, report source id, layout file name and
' whether print preview and Excel export are allowed.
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
    Public Class CLS_OLAPCubeInfo
        ''' <summary>
        ''' LayoutFileName has no key here, so only the other six properties are paired with string
        ''' keys.
        ''' </summary>
        Public Class FieldName
            Public Const Id As String = "num_doc"
            Public Const Name As String = "name"
            Public Const Description As String = "description"
            Public Const ReportSourceId As String = "reportsourceid"
            Public Const AllowPrintPreview As String = "AllowPrintPreview"
            Public Const AllowExportExcel As String = "AllowExportExcel"
        End Class

        Public Property Id() As Integer
        ''' <summary>
        ''' Name, Description and LayoutFileName start as empty strings, so a new instance returns
        ''' empty text rather than Nothing for them.
        ''' </summary>
        Public Property Name() As String = String.Empty
        Public Property Description() As String = String.Empty
        Public Property ReportSourceId() As Integer
        Public Property LayoutFileName() As String = String.Empty
        ''' <summary>
        ''' Both flags default to False, so a cube created without setting them reports neither
        ''' print preview nor Excel export as allowed.
        ''' </summary>
        Public Property AllowPrintPreview() As Boolean
        Public Property AllowExportExcel() As Boolean
    End Class
End Namespace
