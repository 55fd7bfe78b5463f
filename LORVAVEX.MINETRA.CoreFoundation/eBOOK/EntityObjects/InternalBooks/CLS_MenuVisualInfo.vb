' Describes a visual menu with its key, name, description, image name and raw image bytes, and
' holds the list of CLS_MenuVisualBotonInfo buttons shown on it.
Imports System
Imports System.Collections.Generic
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

Namespace eBook.EntityObjects.InternalBooks
    Public Class CLS_MenuVisualInfo
        ''' <summary>
        ''' Keys exist only for the five scalar properties; Imagen and Botones have no entry here.
        ''' </summary>
        Public Class FieldName
            Public Const Id As String = "NUM_DOC"
            Public Const Clave As String = "Clave"
            Public Const Nombre As String = "Nombre"
            Public Const Descripcion As String = "Descripcion"
            Public Const NombreImagen As String = "NombreImagen"
        End Class

        Public Property Id() As Int32
        Public Property Clave() As String
        Public Property Nombre() As String
        Public Property Descripcion() As String
        Public Property NombreImagen() As String
        Public Property Imagen() As Byte()
        ''' <summary>
        ''' Not initialized, so it is Nothing until a caller assigns a list; code that adds buttons
        ''' must create the list first, and Imagen is likewise Nothing by default.
        ''' </summary>
        Public Property Botones() As List(Of CLS_MenuVisualBotonInfo)
    End Class
End Namespace
