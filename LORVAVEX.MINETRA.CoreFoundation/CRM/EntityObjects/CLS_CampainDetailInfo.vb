' Links one campaign to one company by their ids. The FieldName constants are named IdField,
' Campain and Company, which differ from the property names.
Namespace CRM.EntityObjects
Public Class CLS_CampainDetailInfo

	Public Property Id As Integer
	Public Property CampainIdId As Integer
	Public Property CompanyId As Integer

	Public Class FieldName
		Public Const IdField As String = "num_doc"
		Public Const Campain As String = "CampainId"
		Public Const Company As String = "CompanyId"
	End Class
End Class
End Namespace
