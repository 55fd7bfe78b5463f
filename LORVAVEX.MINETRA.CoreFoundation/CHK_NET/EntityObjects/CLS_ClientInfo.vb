' Defines a client record as plain properties, with an eClientType enum separating normal clients
' from resellers. A nested FieldName class gives the storage column name for each property.
Namespace CHK_NET.EntityObjects

	Public Class CLS_ClientInfo

		''' <summary>
		''' Normal has the value 0 and Reseller has 1, and 0 is also the default of ClientType on a
		''' new instance.
		''' </summary>
		Public Enum eClientType
			Normal
			Reseller
		End Enum

		Public Class FieldName

			Public Const Id As String = "ID"
			Public Const Code As String = "CVE_CLIENTE"
			Public Const Name As String = "NOMBRE"
			Public Const Address As String = "DIRECCION"
			Public Const Email As String = "CORREO"
			Public Const Password As String = "PASSWORD"
			Public Const Comments As String = "COMO"
			Public Const CreationDate As String = "FHA_ALTA"
			Public Const ParentId As String = "CVE_PADRE"
			Public Const ClientType As String = "TIPO_CLIENTE"
			Public Const PhoneNumber As String = "TELEFONO"

		End Class

		Public Property Id As Integer
		Public Property Code As String = String.Empty
		Public Property Name As String = String.Empty
		Public Property Address As String = String.Empty
		Public Property Email As String = String.Empty
		Public Property Password As String = String.Empty
		Public Property Comments As String = String.Empty
		Public Property CreationDate As Date
		''' <summary>
		''' This is an Integer with no initializer, so it is 0 on a new instance.
		''' </summary>
		Public Property ParentId As Integer
		Public Property ClientType As eClientType
		Public Property PhoneNumber As String = String.Empty

	End Class

End Namespace
