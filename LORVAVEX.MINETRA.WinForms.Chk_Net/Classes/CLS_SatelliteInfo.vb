' Holds three strings, Satellite, Version and URL, each exposed as a read-write property over its
' own private field, with no checks on what is set.
Namespace Classes
Public Class CLS_SatelliteInfo
''' <summary>
''' These fields start as Nothing, so reading a property before its setter has run returns Nothing,
''' not an empty string.
''' </summary>
Private _Satellite As String
Private _Version As String
Private _URL As String

Public Property Satellite As String
	Get
		Return _Satellite
	End Get
	Set(ByVal value As String)
		_Satellite = value
	End Set
End Property
Public Property Version As String
	Get
		Return _Version
	End Get
	Set(ByVal value As String)
		_Version = value
	End Set
End Property
Public Property URL As String
	Get
		Return _URL
	End Get
	Set(ByVal value As String)
		_URL = value
	End Set
End Property

End Class
End Namespace
