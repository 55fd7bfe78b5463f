Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBOOK.BusinessLayer
    ''' <summary>
    ''' A book's template: its fields, version and description.
    ''' </summary>
    Public Class CLS_Template
        Public Property Version As String = String.Empty
        Public Property Description As String = String.Empty
        Public Property Fields As CLS_Template_Field_Collection

        ''' <summary>
        ''' Saves the template (found by its Description) with its fields and returns its Id. A stored
        ''' template is rewritten only when its Version differs or ForceUpdate is set.
        ''' </summary>
        Public Function VerifyTemplateStruct(ByVal ConnectionString As String, ByVal ForceUpdate As Boolean) As Integer
            Dim Data As New DataLayer.CLS_TemplateDAL With {.ConnectionString = ConnectionString}
            Dim StoredVersion As String = Nothing
            Dim TemplateId As Integer = Data.GetTemplateId(Description, StoredVersion)
            If TemplateId = 0 OrElse ForceUpdate OrElse StoredVersion <> Version Then
                TemplateId = Data.Save(TemplateId, Description, Version, Fields)
            End If
            Return TemplateId
        End Function

        ''' <summary>
        ''' As above; with UpdateBookTables, every book built from the template gets the columns of
        ''' the template's fields that its tables lack.
        ''' </summary>
        Public Sub VerifyTemplateStruct(ByVal ConnectionString As String, ByVal ForceUpdate As Boolean, ByVal UpdateBookTables As Boolean)
            Dim TemplateId As Integer = VerifyTemplateStruct(ConnectionString, ForceUpdate)
            If UpdateBookTables Then
                Dim Books As New CLS_Book With {.ConnectionString = ConnectionString}
                For Each Book In Books.FindBy(New CLS_BookInfo With {.TemplateId = TemplateId})
                    Books.CreateNormalBookTables(Book)
                Next
            End If
        End Sub
    End Class
End Namespace
