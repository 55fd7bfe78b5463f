' Holds one company record whose setters normalize input: every string setter trims and
' upper-cases its value, CveCia and NomCia throw on empty or too-long input, and the remaining
' text setters silently ignore empty input and cut longer values to a fixed width. TypTab and
' OriEmp accept any value. Because ignored input leaves the old value in place, a text field that
' has been set cannot be blanked through its property.
Namespace CRM.EntityObjects
''' Class:	CLS_HotelCompanyInfo
''' <summary>
''' Encapsula informacion de hucompani
''' </summary>
Public Class CLS_HotelCompanyInfo

  ''' <summary>
  ''' Every String field starts as an empty string except _FolCed, so readers see "" rather than
  ''' Nothing until a setter stores something.
  ''' </summary>
  Private _CveCia As String = String.Empty
  Private _NomCia As String = String.Empty
  ''' <summary>
  ''' Defaults to the character F, and the TypTab setter stores any Char without checking it.
  ''' </summary>
  Private _TypTab As Char = CChar("F")
  Private _Direcc As String = String.Empty
  Private _Coloni As String = String.Empty
  Private _Ciudad As String = String.Empty
  Private _Estado As String = String.Empty
  Private _Pais As String = String.Empty
  Private _CodPos As String = String.Empty
  Private _Telefo As String = String.Empty
  Private _Fax As String = String.Empty
  Private _Email As String = String.Empty
  Private _RFC As String = String.Empty
  Private _RazonS As String = String.Empty
  Private _Conta1 As String = String.Empty
  Private _Conta2 As String = String.Empty
  Private _Conta3 As String = String.Empty
  Private _PuesC1 As String = String.Empty
  Private _PuesC2 As String = String.Empty
  Private _PuesC3 As String = String.Empty
  Private _Email1 As String = String.Empty
  Private _Email2 As String = String.Empty
  Private _Email3 As String = String.Empty
  Private _TelC1 As String = String.Empty
  Private _TelC2 As String = String.Empty
  Private _TelC3 As String = String.Empty
  Private _ExtC1 As String = String.Empty
  Private _ExtC2 As String = String.Empty
  Private _ExtC3 As String = String.Empty
  Private _CvSeme As String = String.Empty
  ''' <summary>
  ''' No initializer, so FolCed returns Nothing until a non-empty value is assigned.
  ''' </summary>
  Private _FolCed As String
  ''' <summary>
  ''' Starts at 1 rather than 0, and OriEmp stores any integer, including zero or negatives.
  ''' </summary>
  Private _OriEmp As Integer = 1
  Private _Otro19 As String = String.Empty
  Private _Otro20 As String = String.Empty

  Public Property CveCia() As String
    Get
      Return Me._CveCia
    End Get

    Set(ByVal Value As String)
      ' The length test runs on the untrimmed value, so 1 to 4 raw characters pass and 5 or more
      ' throw; " ab " (4 characters) is stored as "AB", while "   " passes and is stored as an
      ' empty string after trimming, and null or "" throws instead of being skipped.
      If Not String.IsNullOrEmpty(Value) AndAlso Value.Length > 0 AndAlso Value.Length < 5 Then
        Me._CveCia = Value.Trim.ToUpper
      Else
        ' Throws a plain System.Exception rather than an argument exception, and the stored code
        ' is left unchanged.
        Throw New Exception("Codigo de compañia invalido.")
      End If
    End Set
  End Property

  Public Property NomCia() As String
    Get
      Return Me._NomCia
    End Get

    Set(ByVal Value As String)
      ' Accepts 1 to 100 raw characters, counted before trimming, and throws otherwise, so a
      ' 101-character name with one trailing space is rejected even though it would fit once
      ' trimmed.
      If Not String.IsNullOrEmpty(Value) AndAlso Value.Length > 0 AndAlso Value.Length <= 100 Then
        Me._NomCia = Value.Trim.ToUpper
      Else
        Throw New Exception("Nombre de compañia invalido.")
      End If
    End Set
  End Property

  Public Property TypTab() As Char
    Get
      Return Me._TypTab
    End Get

    Set(ByVal Value As Char)
      ' No check and no case change here, unlike the String setters.
      Me._TypTab = Value
    End Set
  End Property

  Public Property Direcc() As String
    Get
      Return Me._Direcc
    End Get

    Set(ByVal Value As String)
      ' Nothing or "" is skipped without error, so the previous value stays; every setter below
      ' follows this pattern except OriEmp.
      If Not String.IsNullOrEmpty(Value) Then
        ' Trim runs before Mid, so the 100-character cap counts only the text after trimming; a
        ' 120-character address keeps its first 100 characters, and whitespace-only input is
        ' stored as an empty string.
        Me._Direcc = Mid(Value.Trim.ToUpper, 1, 100)
      End If
    End Set
  End Property

  Public Property Coloni() As String
    Get
      Return Me._Coloni
    End Get

    Set(ByVal Value As String)
      If Not String.IsNullOrEmpty(Value) Then
        ' Coloni, Ciudad, Estado and Pais share the same 50-character cap.
        Me._Coloni = Mid(Value.Trim.ToUpper, 1, 50)
      End If
    End Set
  End Property

  Public Property Ciudad() As String
    Get
      Return Me._Ciudad
    End Get

    Set(ByVal Value As String)
      If Not String.IsNullOrEmpty(Value) Then
        Me._Ciudad = Mid(Value.Trim.ToUpper, 1, 50)
      End If
    End Set
  End Property

  Public Property Estado() As String
    Get
      Return Me._Estado
    End Get

    Set(ByVal Value As String)
      If Not String.IsNullOrEmpty(Value) Then
        Me._Estado = Mid(Value.Trim.ToUpper, 1, 50)
      End If
    End Set
  End Property

  Public Property Pais() As String
    Get
      Return Me._Pais
    End Get

    Set(ByVal Value As String)
      If Not String.IsNullOrEmpty(Value) Then
        Me._Pais = Mid(Value.Trim.ToUpper, 1, 50)
      End If
    End Set
  End Property

  Public Property CodPos() As String
    Get
      Return Me._CodPos
    End Get

    Set(ByVal Value As String)
      If Not String.IsNullOrEmpty(Value) Then
        ' CodPos keeps at most 10 characters; "  12345-6789  " trims to exactly 10 characters and
        ' is stored whole.
        Me._CodPos = Mid(Value.Trim.ToUpper, 1, 10)
      End If
    End Set
  End Property

  Public Property Telefo() As String
    Get
      Return Me._Telefo
    End Get

    Set(ByVal Value As String)
      If Not String.IsNullOrEmpty(Value) Then
        ' Telefo, Fax, RFC, TelC1 to TelC3, ExtC1 to ExtC3 and FolCed are all capped at 20
        ' characters, and anything longer loses its tail without error.
        Me._Telefo = Mid(Value.Trim.ToUpper, 1, 20)
      End If
    End Set
  End Property

  Public Property Fax() As String
    Get
      Return Me._Fax
    End Get

    Set(ByVal Value As String)
      If Not String.IsNullOrEmpty(Value) Then
        Me._Fax = Mid(Value.Trim.ToUpper, 1, 20)
      End If
    End Set
  End Property

  Public Property Email() As String
    Get
      Return Me._Email
    End Get

    Set(ByVal Value As String)
      If Not String.IsNullOrEmpty(Value) Then
        ' Email is upper-cased like every other text field, so a lowercase address is stored in
        ' capitals.
        Me._Email = Mid(Value.Trim.ToUpper, 1, 100)
      End If
    End Set
  End Property

  Public Property RFC() As String
    Get
      Return Me._RFC
    End Get

    Set(ByVal Value As String)
      If Not String.IsNullOrEmpty(Value) Then
        Me._RFC = Mid(Value.Trim.ToUpper, 1, 20)
      End If
    End Set
  End Property

  Public Property RazonS() As String
    Get
      Return Me._RazonS
    End Get

    Set(ByVal Value As String)
      If Not String.IsNullOrEmpty(Value) Then
        ' RazonS has the widest cap in the class, 200 characters.
        Me._RazonS = Mid(Value.Trim.ToUpper, 1, 200)
      End If
    End Set
  End Property

  Public Property Conta1() As String
    Get
      Return Me._Conta1
    End Get

    Set(ByVal Value As String)
      If Not String.IsNullOrEmpty(Value) Then
        ' Conta1 to Conta3, PuesC1 to PuesC3 and Email1 to Email3 each use the same 100-character
        ' cap as Direcc.
        Me._Conta1 = Mid(Value.Trim.ToUpper, 1, 100)
      End If
    End Set
  End Property

  Public Property Conta2() As String
    Get
      Return Me._Conta2
    End Get

    Set(ByVal Value As String)
      If Not String.IsNullOrEmpty(Value) Then
        Me._Conta2 = Mid(Value.Trim.ToUpper, 1, 100)
      End If
    End Set
  End Property

  Public Property Conta3() As String
    Get
      Return Me._Conta3
    End Get

    Set(ByVal Value As String)
      If Not String.IsNullOrEmpty(Value) Then
        Me._Conta3 = Mid(Value.Trim.ToUpper, 1, 100)
      End If
    End Set
  End Property

  Public Property PuesC1() As String
    Get
      Return Me._PuesC1
    End Get

    Set(ByVal Value As String)
      If Not String.IsNullOrEmpty(Value) Then
        Me._PuesC1 = Mid(Value.Trim.ToUpper, 1, 100)
      End If
    End Set
  End Property

  Public Property PuesC2() As String
    Get
      Return Me._PuesC2
    End Get

    Set(ByVal Value As String)
      If Not String.IsNullOrEmpty(Value) Then
        Me._PuesC2 = Mid(Value.Trim.ToUpper, 1, 100)
      End If
    End Set
  End Property

  Public Property PuesC3() As String
    Get
      Return Me._PuesC3
    End Get

    Set(ByVal Value As String)
      If Not String.IsNullOrEmpty(Value) Then
        Me._PuesC3 = Mid(Value.Trim.ToUpper, 1, 100)
      End If
    End Set
  End Property

  Public Property Email1() As String
    Get
      Return Me._Email1
    End Get

    Set(ByVal Value As String)
      If Not String.IsNullOrEmpty(Value) Then
        Me._Email1 = Mid(Value.Trim.ToUpper, 1, 100)
      End If
    End Set
  End Property

  Public Property Email2() As String
    Get
      Return Me._Email2
    End Get

    Set(ByVal Value As String)
      If Not String.IsNullOrEmpty(Value) Then
        Me._Email2 = Mid(Value.Trim.ToUpper, 1, 100)
      End If
    End Set
  End Property

  Public Property Email3() As String
    Get
      Return Me._Email3
    End Get

    Set(ByVal Value As String)
      If Not String.IsNullOrEmpty(Value) Then
        Me._Email3 = Mid(Value.Trim.ToUpper, 1, 100)
      End If
    End Set
  End Property

  Public Property TelC1() As String
    Get
      Return Me._TelC1
    End Get

    Set(ByVal Value As String)
      If Not String.IsNullOrEmpty(Value) Then
        Me._TelC1 = Mid(Value.Trim.ToUpper, 1, 20)
      End If
    End Set
  End Property

  Public Property TelC2() As String
    Get
      Return Me._TelC2
    End Get

    Set(ByVal Value As String)
      If Not String.IsNullOrEmpty(Value) Then
        Me._TelC2 = Mid(Value.Trim.ToUpper, 1, 20)
      End If
    End Set
  End Property

  Public Property TelC3() As String
    Get
      Return Me._TelC3
    End Get

    Set(ByVal Value As String)
      If Not String.IsNullOrEmpty(Value) Then
        Me._TelC3 = Mid(Value.Trim.ToUpper, 1, 20)
      End If
    End Set
  End Property

  Public Property ExtC1() As String
    Get
      Return Me._ExtC1
    End Get

    Set(ByVal Value As String)
      If Not String.IsNullOrEmpty(Value) Then
        ' ExtC values are strings, so leading zeros are kept and only surrounding whitespace is
        ' removed.
        Me._ExtC1 = Mid(Value.Trim.ToUpper, 1, 20)
      End If
    End Set
  End Property

  Public Property ExtC2() As String
    Get
      Return Me._ExtC2
    End Get

    Set(ByVal Value As String)
      If Not String.IsNullOrEmpty(Value) Then
        Me._ExtC2 = Mid(Value.Trim.ToUpper, 1, 20)
      End If
    End Set
  End Property

  Public Property ExtC3() As String
    Get
      Return Me._ExtC3
    End Get

    Set(ByVal Value As String)
      If Not String.IsNullOrEmpty(Value) Then
        Me._ExtC3 = Mid(Value.Trim.ToUpper, 1, 20)
      End If
    End Set
  End Property

  Public Property CvSeme() As String
    Get
      Return Me._CvSeme
    End Get

    Set(ByVal Value As String)
      If Not String.IsNullOrEmpty(Value) Then
        ' CvSeme keeps at most 4 characters, so "abcdef" is stored as "ABCD".
        Me._CvSeme = Mid(Value.Trim.ToUpper, 1, 4)
      End If
    End Set
  End Property

  Public Property FolCed() As String
    Get
      Return Me._FolCed
    End Get

    Set(ByVal Value As String)
      If Not String.IsNullOrEmpty(Value) Then
        ' After the first non-empty assignment FolCed can no longer return Nothing, since empty
        ' input is skipped.
        Me._FolCed = Mid(Value.Trim.ToUpper, 1, 20)
      End If
    End Set
  End Property

  Public Property OriEmp() As Integer
    Get
      Return Me._OriEmp
    End Get

    Set(ByVal Value As Integer)
      ' Stored as given; no range check enforces anything about the default of 1.
      Me._OriEmp = Value
    End Set
  End Property

  Public Property Otro19() As String
    Get
      Return Me._Otro19
    End Get

    Set(ByVal Value As String)
      If Not String.IsNullOrEmpty(Value) Then
        ' Otro19 and Otro20 share the 4-character cap used by CvSeme.
        Me._Otro19 = Mid(Value.Trim.ToUpper, 1, 4)
      End If
    End Set
  End Property

  Public Property Otro20() As String
    Get
      Return Me._Otro20
    End Get

    Set(ByVal Value As String)
      If Not String.IsNullOrEmpty(Value) Then
        ' Same trim, upper-case and 4-character truncation as Otro19, and empty input keeps the
        ' earlier value.
        Me._Otro20 = Mid(Value.Trim.ToUpper, 1, 4)
      End If
    End Set
  End Property

End Class

End Namespace
