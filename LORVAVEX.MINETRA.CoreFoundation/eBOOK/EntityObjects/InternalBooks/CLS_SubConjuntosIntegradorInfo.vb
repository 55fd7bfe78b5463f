' Stores one link between an integrador id and a subconjunto id, along with the subconjunto's
' name. System.ComponentModel attributes control how designers and property grids present each
' property. All four properties are marked read-only for such tools, yet their setters still
' assign freely from code.
Imports System.ComponentModel
Namespace eBook.EntityObjects.InternalBooks
    Public Class CLS_SubConjuntosIntegradorInfo



        Public Class FieldName
            ''' <summary>
            ''' This Id key is lower-case "num_doc", while the Id key in CLS_SemaphoreConfigInfo is
            ''' "NUM_DOC", so a case-sensitive lookup treats the two as different.
            ''' </summary>
            Public Const Id As String = "num_doc"
            Public Const IntegradorId As String = "IntegradorId"
            Public Const SubconjuntoId As String = "SubconjuntoId"
            Public Const SubconjuntoName As String = "SubconjuntoName"
        End Class

#Region "PROPERTYS"


#End Region

#Region "VARIABLES"
        Private _id As Integer
        Private _integradorId As Integer
        Private _subconjuntoId As Integer
        Private _subconjuntoName As String

#End Region

        ''' <summary>
        ''' Browsable(False) hides Id and SubconjuntoId from property grids, while IntegradorId and
        ''' SubconjuntoName stay visible; Bindable(True) on all four still lets them take part in
        ''' data binding.
        ''' </summary>
        <[ReadOnly](True),
         DesignOnly(False),
         Browsable(False),
         Category("Datos"),
         Description("Indica el..."),
         Bindable(True)>
        Public Property Id As Integer
            Get
                Return _id
            End Get
            Set(value As Integer)
                _id = value
            End Set
        End Property


        <[ReadOnly](True),
         DesignOnly(False),
         Browsable(True),
         Category("Datos"),
         Description("Indica el..."),
         Bindable(True)>
        Public Property IntegradorId As Integer
            Get
                Return _integradorId
            End Get
            Set(value As Integer)
                _integradorId = value
            End Set
        End Property

        <[ReadOnly](True),
         DesignOnly(False),
         Browsable(False),
         Category("Datos"),
         Description("Indica el..."),
         Bindable(True)>
        Public Property SubconjuntoId As Integer
            Get
                Return _subconjuntoId
            End Get
            Set(value As Integer)
                _subconjuntoId = value
            End Set
        End Property

        ''' <summary>
        ''' DisplayName shows this property as "SubConjunto" in designers, while its FieldName key
        ''' stays "SubconjuntoName".
        ''' </summary>
        <[ReadOnly](True),
         DesignOnly(False),
         Browsable(True),
         Category("Datos"),
         DisplayName("SubConjunto"),
         Description("Indica el..."),
         Bindable(True)>
        Public Property SubconjuntoName As String
            Get
                Return _subconjuntoName
            End Get
            Set(value As String)
                _subconjuntoName = value
            End Set
        End Property

    End Class
End Namespace
