' Describes an option type record with an id, a type name, a path and an icon path, plus
' column-name constants and an enum that lists the element kinds.
Namespace Estuder.EntityObjects

    Public Class CLS_OptionTypeInfo
        Public Property Id As Integer
        Public Property OptionType As String = String.Empty
        Public Property Path As String = String.Empty
        Public Property Icon As String = String.Empty

        Public Class FieldName
            Public Const Id As String = "Id"
            Public Const Name As String = "tipo02"
            Public Const Path As String = "ruta02"
            Public Const IconPath As String = "icon02"
        End Class


        ''' <summary>
        ''' Members take implicit values counting up from None = 0, so DLL is 12, and inserting a
        ''' member shifts every later value.
        ''' </summary>
        Public Enum eMinetraElement
            None
            Book
            Vista
            Reporte
            CuboDeDatos
            Subconjunto
            Integrador
            Procedimiento
            ListaDeTareas
            Dashboard
            IntegradorV2
            ControlCalendario
            DLL
        End Enum
    End Class
End Namespace
