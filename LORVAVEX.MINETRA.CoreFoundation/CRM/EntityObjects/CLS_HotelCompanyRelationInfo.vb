' Four properties backed by private fields hold one relation row; Id and CompanyId are Long while
' HotelId is Integer, and no setter validates its input.
Namespace CRM.EntityObjects
  ''' Class:	CLS_HotelCompanyRelationInfo
  ''' <summary>
  ''' Representación tabla PRHR_Hotel_Company (Relación CEntro Actividad - Empresa)
  ''' </summary>
  Public Class CLS_HotelCompanyRelationInfo

#Region "Declaraciones"

    Private _Id As Long
    Private _CompanyId As Long
    Private _HotelId As Integer
    ''' <summary>
    ''' No initializer, so CompanyCode is Nothing until it is assigned.
    ''' </summary>
    Private _CompanyCode As String

#End Region

#Region "Propiedades"

    Public Property Id() As Long
      Get
        Return Me._Id
      End Get
      Set(ByVal Value As Long)
        Me._Id = Value
      End Set
    End Property

    Public Property CompanyId() As Long
      Get
        Return Me._CompanyId
      End Get
      Set(ByVal Value As Long)
        Me._CompanyId = Value
      End Set
    End Property

    Public Property HotelId() As Integer
      Get
        Return Me._HotelId
      End Get
      Set(ByVal Value As Integer)
        Me._HotelId = Value
      End Set
    End Property

    Public Property CompanyCode() As String
      Get
        Return Me._CompanyCode
      End Get
      Set(ByVal Value As String)
        ' Stored as given, with no trim, upper-casing or length limit, unlike the codes kept by
        ' CLS_HotelCompanyInfo.
        Me._CompanyCode = Value
      End Set
    End Property

#End Region

  End Class

End Namespace
