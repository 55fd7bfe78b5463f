' Holds one user account record: FieldName maps each stored property to its column name, and
' MemberOf attaches the user's group links as CLS_RelGroupUserInfo entries. Defaults give a new
' account days 1 to 31 and the whole day from midnight to 23:59:59, with String.Empty instead of
' Nothing for most text fields.
Imports System.Collections.Generic

Namespace ABCP.EntityObjects
    Public Class CLS_SuperUserInfo
        Public Class FieldName
            ''' <summary>
            ''' Id maps to CVE_ENC, not to ID as in the other entity classes.
            ''' </summary>
            Public Const Id As String = "CVE_ENC"
            Public Const Initials As String = "INICPW"
            Public Const Name As String = "NOMBREPW"
            Public Const Login As String = "LOGIN"
            Public Const Password As String = "PASET"
            Public Const PositionId As String = "PUESTO"
            Public Const Level As String = "NIVEL"
            Public Const InitialDay As String = "DIAINI"
            Public Const FinalDay As String = "DIAFIN"
            Public Const InitialHour As String = "HORAINI"
            Public Const FinalHour As String = "HORAFIN"
            Public Const Days As String = "DIAS"
            Public Const Email As String = "EMAIL"
            Public Const Code As String = "CODIGO"
            Public Const ChiefId As String = "IDJEFE"
            ''' <summary>
            ''' The constant is UseEmail while the property is UseMail.
            ''' </summary>
            Public Const UseEmail As String = "USAR_EMAIL"
            Public Const Telefono As String = "TELEFONO"
        End Class

        Public Property Id As Int32
        Public Property Initials As String = String.Empty
        Public Property Name As String = String.Empty
        Public Property Login As String = String.Empty
        Public Property Password As String = String.Empty
        Public Property PositionId As Int32
        Public Property Level As Int32
        Public Property InitialDay As Int16 = 1
        Public Property FinalDay As Int16 = 31
        ''' <summary>
        ''' Only the time of day differs between these two defaults; both use the same fixed
        ''' calendar day.
        ''' </summary>
        Public Property InitialHour As DateTime = New DateTime(2010, 1, 1, 0, 0, 0)
        Public Property FinalHour As DateTime = New DateTime(2010, 1, 1, 23, 59, 59)
        Public Property Days As String = String.Empty
        Public Property Email As String = String.Empty
        Public Property Code As String = String.Empty
        Public Property ChiefId As Int32
        Public Property UseMail As Boolean
        ''' <summary>
        ''' Groups where is member of
        ''' </summary>
        Public Property MemberOf As List(Of CLS_RelGroupUserInfo)
        Public Property Telefono As String

    End Class
End Namespace
