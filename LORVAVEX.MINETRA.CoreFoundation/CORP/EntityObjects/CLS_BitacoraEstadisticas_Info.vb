' Carries one log record plus a nested FieldName class giving the stored name for each property.
' Several names differ from their properties, such as UserBita, FhaBita, TipoBita, DescBita and
' NetBita. LogType reuses the eType enum nested in CLS_BitacoraInfo, which comes from the imported
' namespace.
Imports LORVAVEX.MINETRA.CoreFoundation.Estuder.EntityObjects

Namespace CORP.EntityObjects
Public Class CLS_BitacoraEstadisticas_Info
	Public Property Id As Integer
	Public Property UserId As Integer
	Public Property CreationDate As DateTime
	Public Property LogType As CLS_BitacoraInfo.eType
	Public Property Message As String
	Public Property Station As String
	Public Property ModuBita As String
	Public Property FormBita As String
	Public Property UsriniBita As String
	Public Property ElmtBita As Integer
	Public Property ProjectId As Integer
	Public Property Enviado As Boolean
	Public Property Version As String
	Public Property SendAttempts As Integer
	Public Property UsrNameBita As String
	Public Property License As String

	''' <summary>
	''' Lookups by field name must use these constants rather than the property names. For example,
	''' Message is found under DescBita, not Message.
	''' </summary>
	Public Class FieldName
		Public Const Id As String = "Id"
		Public Const UserId As String = "UserBita"
		Public Const CreationDate As String = "FhaBita"
		Public Const LogType As String = "TipoBita"
		Public Const Message As String = "DescBita"
		Public Const Station As String = "NetBita"
		Public Const ModuBita As String = "ModuBita"
		Public Const FormBita As String = "FormBita"
		Public Const UsriniBita As String = "UsriniBita"
		Public Const ElmtBita As String = "ElmtBita"
		Public Const ProjectId As String = "ProjectId"
		Public Const Enviado As String = "Enviado"
		Public Const Version As String = "Version"
		Public Const SendAttempts As String = "SendAttempts"
		Public Const UsrNameBita As String = "UsrNameBita"
		Public Const License As String = "License"
	End Class
End Class
End Namespace
