' Describes one license as plain properties covering its client, dates, project and user limits,
' status, type, keys and recovery fields. Status and LicenseType use enums declared here, while
' ClientType reuses CLS_ClientInfo.eClientType so both records share one set of values.
Namespace CHK_NET.EntityObjects

	Public Class CLS_LicenseInfo

		Public Enum eStatus
			Active
			Expired
		End Enum

		Public Enum eType
			Demo
			Definitive
		End Enum

		Public Property Id As Integer
		Public Property SerialKey As String = String.Empty
		Public Property ClientId As Integer
		''' <summary>
		''' Date properties without initializers start as Date.MinValue, and the enum properties
		''' start at Active and Demo.
		''' </summary>
		Public Property CreationDate As Date
		Public Property ExpirationDate As Date
		Public Property MaximumProjects As Integer
		Public Property MaximumUsers As Integer
		Public Property Status As eStatus
		Public Property VerificationDate As Date
		Public Property LicenseType As eType
		Public Property LicenseKey As String = String.Empty
		Public Property Initial As Boolean
		Public Property SecurityCode As String = String.Empty
		Public Property Email As String = String.Empty
		Public Property SecretQuestion As String = String.Empty
		Public Property SecretAnswer As String = String.Empty
		Public Property IsLibrary As Boolean
		Public Property LibraryName As String = String.Empty
		Public Property Comment As String = String.Empty
		Public Property IsMaster As Boolean
		Public Property ClientType As CLS_ClientInfo.eClientType

	End Class

End Namespace
