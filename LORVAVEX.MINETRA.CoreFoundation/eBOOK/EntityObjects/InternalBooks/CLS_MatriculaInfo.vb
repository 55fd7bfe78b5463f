' Holds a numbering series record, its Id, Serie, Descripcion and NextFol, each kept in a private
' backing field behind a property with a plain getter and setter, plus a DatabaseFieldNames class
' naming the matching columns.
Namespace eBook.EntityObjects.InternalBooks

    Public Class CLS_MatriculaInfo

#Region " Member variables "

        Private _prop_NextFol As Int32
        Private _prop_Descripcion As String
        Private _prop_Serie As String
        Private _prop_Id As Integer

#End Region

#Region " Properties "

        ''' <summary>
        ''' NextFol is a 32-bit integer that callers set directly; the setter stores whatever value
        ''' it gets, with no range or order check.
        ''' </summary>
        Public Property NextFol() As Int32
            Get
                Return _prop_NextFol
            End Get
            Set(ByVal value As Int32)
                _prop_NextFol = value
            End Set
        End Property

        Public Property Descripcion() As String
            Get
                Return _prop_Descripcion
            End Get
            Set(ByVal value As String)
                _prop_Descripcion = value
            End Set
        End Property

        Public Property Serie() As String
            Get
                Return _prop_Serie
            End Get
            Set(ByVal value As String)
                _prop_Serie = value
            End Set
        End Property

        Public Property Id() As Integer
            Get
                Return _prop_Id
            End Get
            Set(ByVal value As Integer)
                _prop_Id = value
            End Set
        End Property

#End Region

#Region " Contants "

        Public Class DatabaseFieldNames
            ''' <summary>
            ''' Id maps to the column Num_Doc, not to a column named Id.
            ''' </summary>
            Public Const Id As String = "Num_Doc"
            Public Const Serie As String = "Serie"
            Public Const Descripcion As String = "Descripcion"
            Public Const NextFol As String = "NextFol"
        End Class

#End Region

    End Class

End Namespace
