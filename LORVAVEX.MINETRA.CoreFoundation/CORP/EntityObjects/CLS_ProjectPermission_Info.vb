' Records one project permission for the holder given by Iniciales, with a level, a license and a
' replication flag. FieldName supplies upper-case field names, and Id is stored under NUM_DOC.
Namespace CORP.EntityObjects
Public Class CLS_ProjectPermission_Info
	Public Property Id As Integer
	Public Property ProjectKey As String
	Public Property Iniciales As String
	Public Property Permit As Boolean
	Public Property License As String
	Public Property Nivel As Integer
	Public Property Replicated As Boolean

	Public Class FieldName
		Public Const Id As String = "NUM_DOC"
		Public Const ProjectKey As String = "PROJECTKEY"
		Public Const Iniciales As String = "INICIALES"
		Public Const Permit As String = "PERMIT"
		Public Const License As String = "LICENSE"
		Public Const Nivel As String = "NIVEL"
		Public Const Replicated As String = "REPLICATED"
	End Class
End Class
End Namespace
