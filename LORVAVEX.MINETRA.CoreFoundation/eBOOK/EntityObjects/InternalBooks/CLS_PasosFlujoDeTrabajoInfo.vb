' Describes one step of a workflow cycle: its key, name, description, order number, whether
' documents can be imported or digitized for signing at that step, and the rules that unlock it.
' The nested FieldNames class gives a string key for each of the nine properties, with Id keyed as
' Num_Doc.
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

Namespace eBook.EntityObjects.InternalBooks
    Public Class CLS_PasosFlujoDeTrabajoInfo
        Public Class FieldNames
            Public Const Id As String = "Num_Doc"
            Public Const IdCiclo As String = "IdCiclo"
            Public Const ClavePaso As String = "ClavePaso"
            Public Const Nombre As String = "Nombre"
            Public Const Descripcion As String = "Descripcion"
            Public Const OrdenDelPaso As String = "OrdenDelPaso"
            Public Const PermiteImportarDocto As String = "PermiteImportarDocto"
            Public Const DigitalizaParaFirmar As String = "DigitalizaParaFirmar"
            Public Const ReglasPaso As String = "ReglasPaso"
        End Class

        Public Property Id() As Integer
        ''' <summary>
        ''' IdCiclo is typed String while Id is Integer, so cycle identifiers are held as text here.
        ''' </summary>
        Public Property IdCiclo() As String
        Public Property ClavePaso() As String
        Public Property Nombre() As String
        Public Property Descripcion() As String
        ''' <summary>
        ''' Plain Integer with default 0; nothing here keeps step orders unique or contiguous within
        ''' a cycle.
        ''' </summary>
        Public Property OrdenDelPaso() As Integer

        ''' <summary>
        ''' TRUE si en este paso, los usuarios podran importar documentos fisicos / electronicos al ciclo de negocio
        ''' </summary>
        Public Property PermiteImportarDocto() As Boolean

        ''' <summary>
        ''' Defaults to False, like PermiteImportarDocto.
        ''' </summary>
        Public Property DigitalizaParaFirmar() As Boolean

        ''' <summary>
        ''' Reglas para poder desbloquear este paso
        ''' </summary>
        Public Property ReglasPaso() As String
    End Class
End Namespace
