' Describes one button placed on a visual menu: its identity, the menu it belongs to, its display
' kind and highlight color, its X/Y position and the option it opens. The nested FieldName class
' pairs each property with a string key, and the two nested enums give the allowed kinds and
' colors.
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
    Public Class CLS_MenuVisualBotonInfo
        ''' <summary>
        ''' String keys paired one to one with the properties below; Id is keyed as NUM_DOC rather
        ''' than by its own name, so code looking up fields should use these constants and not the
        ''' property names.
        ''' </summary>
        Public Class FieldName
            Public Const Id As String = "NUM_DOC"
            Public Const IdMenuVisual As String = "IdMenuVisual"
            Public Const Clave As String = "Clave"
            Public Const Nombre As String = "Nombre"
            Public Const Descripcion As String = "Descricion"
            Public Const TipoBoton As String = "TipoBoton"
            Public Const ColorFoco As String = "ColorFoco"
            Public Const CoordenadaX As String = "CoordenadaX"
            Public Const CoordenadaY As String = "CoordenadaY"
            Public Const IdOpcion As String = "IdOpcion"
        End Class

        ''' <summary>
        ''' Members carry implicit values 0 through 7 in declaration order, so Morado is 0 and
        ''' Naranja is 7; inserting or reordering names changes the number each name maps to.
        ''' </summary>
        Public Enum eColorFoco
            Morado
            Rosa
            Amarillo
            Azul
            Gris
            Verde
            Rojo
            Naranja
        End Enum

        ''' <summary>
        ''' Boton is 0, Foco 1 and Link 2; a new instance starts with TipoBoton as Boton and
        ''' ColorFoco as Morado, because both default to 0.
        ''' </summary>
        Public Enum eTipoBoton
            Boton
            Foco
            Link
        End Enum

        Public Property Id() As Integer
        Public Property IdMenuVisual() As Integer
        Public Property Clave() As String
        Public Property Nombre() As String
        Public Property Descripcion() As String
        Public Property TipoBoton() As eTipoBoton
        Public Property ColorFoco() As eColorFoco
        Public Property CoordenadaX() As Integer
        Public Property CoordenadaY() As Integer
        Public Property IdOpcion() As Integer
    End Class
End Namespace
