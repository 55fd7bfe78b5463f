' Describes one menu option as a plain record: its ids and type, the file it points to, short and
' long descriptions, parameters, icon and file bytes, and audit dates and users. Most strings
' start as String.Empty and dates as the current day, so a new instance holds usable defaults
' before any value is loaded. The nested FieldName class supplies column-name strings for reading
' and writing a subset of these properties.
Namespace Estuder.EntityObjects


    Public Class CLS_MenuOptionInfo
        Public Property Id As Integer
        Public Property MenuId As Integer
        Public Property ItemType As Integer
        Public Property FileFullPath As String = String.Empty
        Public Property ShortDescription As String = String.Empty
        Public Property LongDescription As String = String.Empty
        Public Property Parameters As String = String.Empty
        Public Property Icon As Byte()
        Public Property CreationDate As DateTime = Today
        Public Property ModificationDate As DateTime = Today
        Public Property CreationUser As String = String.Empty
        Public Property ModificationUser As String = String.Empty
        Public Property FileDate As DateTime = Today
        Public Property FileSize As Integer
        Public Property FileData As Byte()
        Public Property UrlDocumentation As String = String.Empty
        ''' <summary>
        ''' ProgramCode has no initializer, so it stays Nothing until set, unlike the other strings
        ''' here.
        ''' </summary>
        Public Property ProgramCode As String

        Public Class FieldName
            Public Const Id As String = "Id"
            Public Const MenuId As String = "IdPadre01"
            Public Const TypeId As String = "Tipo01"
            Public Const ShortDescription As String = "DescCt01"
            Public Const LongDescription As String = "DescLg01"
            Public Const Parameters As String = "Param01"
            Public Const UrlDocumentation As String = "UrlDocumentation"
            Public Const FileFullPath As String = "archivo01"
            Public Const ProgramCode As String = "ProgramCode"
            Public Const Clave As String = "Clave01"
        End Class


        Public Property Clave As String = String.Empty

    End Class


End Namespace
