''' <summary>
''' Helpers shared by the business layer.
''' </summary>
Public Module ModFunciones
    ''' <summary>
    ''' True while the code runs inside the Visual Studio designer rather than in the program.
    ''' </summary>
    Public Function DesignMode() As Boolean
        Return ComponentModel.LicenseManager.UsageMode = ComponentModel.LicenseUsageMode.Designtime OrElse
            Process.GetCurrentProcess().ProcessName = "devenv"
    End Function
End Module
