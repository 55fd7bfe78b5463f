' Records whether one group, identified by GroupCode, is permitted on one project, identified by
' ProjectCode. FieldName supplies upper-case field names, and Id is stored under NUM_DOC.
Namespace CORP.EntityObjects
Public Class CLS_ProjectGroupPermission_Info
	Public Property Id As Integer
	Public Property ProjectCode As String
	Public Property GroupCode As String
	Public Property Permit As Boolean
	Public Property License As String

	Public Class FieldName
		Public Const Id As String = "NUM_DOC"
		Public Const ProjectCode As String = "PROJECT_CODE"
		Public Const GroupCode As String = "GROUP_CODE"
		Public Const Permit As String = "PERMIT"
		Public Const License As String = "LICENSE"
	End Class
End Class
End Namespace
