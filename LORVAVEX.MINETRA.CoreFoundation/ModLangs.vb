''' <summary>
''' The program's messages by number, from the ENG resource (entries stLANGS_{number}).
''' </summary>
Public Module ModLangs
    Public Function stLANGS(ByVal Number As Integer) As String
        Return My.Resources.ENG.ResourceManager.GetString(String.Format("stLANGS_{0}", Number))
    End Function
End Module
