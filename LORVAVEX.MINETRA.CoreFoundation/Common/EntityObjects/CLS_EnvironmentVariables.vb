Namespace Common.EntityObjects

    Public Class CLS_EnvironmentVariables

        ''' <summary>
        ''' The environment value a template field takes; stored as an Integer column.
        ''' </summary>
        Public Enum eVariable
            None = 0
        End Enum

    End Class

End Namespace
