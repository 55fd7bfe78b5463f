' Holds a DevExpress skin name and a culture name; Apply switches the default look-and-feel and
' the current thread's culture to them, skipping empty values and ones already active.
Imports LORVAVEX.EVRERA
Namespace Global.LORVAVEX
Public Class CLS_Customization


    ''' <summary>
    ''' Defaults to the culture of the creating thread.
    ''' </summary>
    Public Property CultureFormat As String = Threading.Thread.CurrentThread.CurrentCulture.Name

    Public Property Theme As String = ""

    Public Sub Apply()

        If (Not String.IsNullOrEmpty(Me.Theme)) AndAlso (Not DevExpress.LookAndFeel.UserLookAndFeel.Default.ActiveSkinName.Equals(Me.Theme)) Then
            DevExpress.LookAndFeel.UserLookAndFeel.Default.SetSkinStyle(Me.Theme)
        End If

        If (Not String.IsNullOrEmpty(Me.CultureFormat)) AndAlso (Not Threading.Thread.CurrentThread.CurrentCulture.Name.Equals(Me.CultureFormat)) Then
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(Me.CultureFormat)
        End If

    End Sub

End Class
End Namespace
