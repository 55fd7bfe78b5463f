' Holds one record of the iFrontGeneralConfig book as integer values, with string constants giving
' the book name and the field name for each property.
Namespace Front.EntityObjects

    Public Class CLS_GeneralConfigInfo

#Region "CONSTANTS"

        Public Const BookName As String = "iFrontGeneralConfig"
        ''' <summary>
        ''' The Id property is stored under the field name num_doc, while every other field name
        ''' matches its property name.
        ''' </summary>
        Public Const Field_Id = "num_doc"
        Public Const Field_Tab_EstBookId = "Tab_EstBookId"
        Public Const Field_Tabcia73BookId = "Tabcia73BookId"
        Public Const Field_Db_DatosBookId = "Db_DatosBookId"
        Public Const Field_Db_CapctBookId = "Db_CapctBookId"
        Public Const Field_Tab_tcBookId = "Tab_tcBookId"
        Public Const Field_Tab_htBookId = "Tab_htBookId"
        Public Const Field_TabConfBookId = "TabConfBookId"
        Public Const Field_FR240010BookId = "FR240010BookId"

#End Region

#Region "AUTOGENERATE PROPERTIES"

        ''' <summary>
        ''' Unassigned properties keep the Integer default of zero.
        ''' </summary>
        Public Property Id As Integer
        Public Property Tab_EstBookId As Integer
        Public Property Tabcia73BookId As Integer
        Public Property Db_DatosBookId As Integer
        Public Property Db_CapctBookId As Integer
        Public Property Tab_tcBookId As Integer
        Public Property Tab_htBookId As Integer
        Public Property TabConfBookId As Integer
        Public Property FR240010BookId As Integer

#End Region

    End Class

End Namespace
