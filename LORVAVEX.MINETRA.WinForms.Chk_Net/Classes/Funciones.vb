Namespace Classes
    Public Module Funciones

        ''' <summary>
        ''' How a process ended, as ProcessStatus records it.
        ''' </summary>
        Public Enum StatusProcess
            Success
            [Error]
        End Enum

    End Module
End Namespace
