' Holds one user's account data as plain properties, paired with a nested FieldName class whose
' string constants give the storage column name for each property. Group memberships are typed
' with a class from the imported CHK_NET.EntityObjects namespace.
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects


Namespace ABCP.EntityObjects

	Public Class CLS_UserInfo

		''' <summary>
		''' These constants are the column keys for reading or writing each property, and most
		''' differ from the property name, so row-mapping code must use these rather than property
		''' names.
		''' </summary>
		Public Class FieldName

			Public Const Id As String = "Id"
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
			Public Const UseEmail As String = "USAR_EMAIL"

		End Class

		Public Property Id As Integer
		Public Property Initials As String = String.Empty
		Public Property Name As String = String.Empty
		Public Property Login As String = String.Empty
		Public Property Password As String = String.Empty
		Public Property PositionId As Integer
		Public Property Level As Integer
		''' <summary>
		''' Defaults span the widest day-of-month range, 1 to 31, and a whole day of hours, 00:00:00
		''' to 23:59:59.
		''' </summary>
		Public Property InitialDay As Short = 1
		Public Property FinalDay As Short = 31
		Public Property InitialHour As Date = New Date(2010, 1, 1, 0, 0, 0)
		Public Property FinalHour As Date = New Date(2010, 1, 1, 23, 59, 59)
		Public Property Days As String = String.Empty
		Public Property Email As String = String.Empty
		Public Property Code As String = String.Empty

		Public Property ChiefId As Integer

		Public Property UseMail As Boolean

		''' <summary>
		''' This has no initializer, so it is Nothing until assigned, and it must be checked before
		''' iterating.
		''' </summary>
		Public Property MemberOf As List(Of CLS_RelGroupUserInfo)

	End Class

End Namespace
