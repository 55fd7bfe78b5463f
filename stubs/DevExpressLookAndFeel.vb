' Stand-in for DevExpress's look-and-feel (commercial, not on NuGet): only the members this code
' base calls. It keeps the name of the skin that was set; nothing is drawn.

Namespace DevExpress.LookAndFeel
    Public Class UserLookAndFeel
        Public Shared ReadOnly Property [Default] As New UserLookAndFeel()

        Public ReadOnly Property ActiveSkinName As String = String.Empty

        Public Sub SetSkinStyle(ByVal skinName As String)
            _ActiveSkinName = skinName
        End Sub
    End Class
End Namespace
