Namespace Controls
    ''' <summary>
    ''' The project migration's step and kind, as ProcessStatus records them.
    ''' </summary>
    Public Class MigrateProjectsXtraUserControl

        Public Enum StepProcess
            Pending
            Running
            Finished
        End Enum

        Public Enum TypeProcess
            Migration
        End Enum

    End Class
End Namespace
