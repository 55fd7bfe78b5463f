' Holds a named client subset with a description and a Sentencia text, all starting empty.
' FieldName maps Id to num_doc.
Namespace CRM.EntityObjects
Public Class CLS_ClientSubsetInfo
	Public Property Id As Integer
	Public Property Nombre As String = String.Empty
	Public Property Descripcion As String = String.Empty
	Public Property Sentencia As String = String.Empty

	''' <summary>
	''' Returning Nombre makes any string conversion of the object show the subset's name instead of
	''' its type name.
	''' </summary>
	Public Overrides Function ToString() As String
		Return Nombre
	End Function

	Public Class FieldName
		Public Const Id As String = "num_doc"
		Public Const Nombre As String = "Nombre"
		Public Const Descripcion As String = "Descripcion"
		Public Const Sentencia As String = "Sentencia"
	End Class
End Class
End Namespace
