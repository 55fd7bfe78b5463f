' Holds a campaign with a Long id stored under num_doc. Name and Description start as empty
' strings, not Nothing.
Namespace CRM.EntityObjects
Public Class CLS_CampainInfo
	Public Property Id As Long
	Public Property Name As String = String.Empty
	Public Property Description As String = String.Empty

	Public Class FieldName
		Public Const Id As String = "num_doc"
		Public Const Name As String = "Name"
		Public Const Description As String = "Description"
	End Class
End Class
End Namespace
