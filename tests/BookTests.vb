Imports Xunit
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

''' <summary>
''' This shares the "GLOBAL" collection, so it never runs alongside tests that swap [GLOBAL].CONFIG.
''' </summary>
<Collection("GLOBAL")>
Public Class BookTests

    ''' <summary>
    ''' This points at port 1 on loopback with a one-second timeout. Any real connection attempt
    ''' fails fast, so an exact guard message proves no database call was made.
    ''' </summary>
    Private Const Closed As String = "Data Source=127.0.0.1,1;Initial Catalog=x;User ID=x;Password=x;Connect Timeout=1"

    <Fact>
    Public Sub GetBookTypeGivesTheLastFlagSet()
        Dim Books As New CLS_Book
        ' With no flag set, the type is "Simple".
        Assert.Equal("Simple", Books.GetBookType(New CLS_BookInfo))
        Assert.Equal("Simple - Excel", Books.GetBookType(New CLS_BookInfo With {.IsExcelBook = True}))
        Assert.Equal("Simple - Maestra/Detail", Books.GetBookType(New CLS_BookInfo With {.IsInternalBook = True}))
        Assert.Equal("Espacio de Trabajo", Books.GetBookType(New CLS_BookInfo With {.IsWorkSpace = True}))
        Assert.Equal("View - Virtual", Books.GetBookType(New CLS_BookInfo With {.IsVirtualBook = True}))
        Assert.Equal("View - Mensual", Books.GetBookType(New CLS_BookInfo With {.isMonthlyBook = True}))
        ' With both Excel and module set, the result is "Modulo", so the module flag wins over
        ' Excel.
        Assert.Equal("Modulo", Books.GetBookType(New CLS_BookInfo With {.IsExcelBook = True, .IsForModule = True}))
        ' A null book gives an empty string rather than an exception.
        Assert.Equal(String.Empty, Books.GetBookType(Nothing))
    End Sub

    <Fact>
    Public Sub GetFixedFieldsGivesTheNineHeaderFieldsForMaestraOnly()
        Dim Fields = New CLS_Book().GetFixedFields("Maestra")
        ' Assert.Equal compares the sequences element by element, so the nine fixed fields must
        ' also come in this order.
        Assert.Equal({"BookId", "docId", "DocIdRelated", "DocDate", "LastUpdate", "UserId", "UserUpd", "LoteId", "LoteUpd"}, Fields.Select(Function(F) F.FieldName))
        Assert.All(Fields, Sub(F) Assert.Equal("E"c, F.SectionType))
        ' Any section other than "Maestra" gets Nothing, not an empty list.
        Assert.Null(New CLS_Book().GetFixedFields("Detalle"))
    End Sub

    <Fact>
    Public Sub GuardsThrowWithTheirPrefixBeforeAnyDatabaseCall()
        Dim Books As New CLS_Book With {.ConnectionString = Closed}
        ' A template with one field, so only the book data can be at fault in the calls below.
        Dim Template As New CLS_Template With {.Fields = New CLS_Template_Field_Collection From {New CLS_Template_Fields With {.FieldName = "Total"}}}
        ' The flag starts True so the later check can show that VerifyBookStruct cleared it before
        ' throwing.
        Dim Created As Boolean = True
        ' Every message starts with a class.method prefix exactly as the code produces it. The
        ' save prefix names CLS_BookInfo even though the method is on CLS_Book.
        Assert.Equal("CLS_BookInfo.Save.Error: A Book Object is necessary to save it",
                     Assert.Throws(Of Exception)(Sub() Books.Save(Nothing)).Message)
        Assert.Equal("CLS_Book.CreateNormalBookTables.Error: El Datos del Libro especificado es Invalido",
                     Assert.Throws(Of Exception)(Sub() Books.CreateNormalBookTables(Nothing)).Message)
        Assert.Equal("CLS_Book.CreateNormalBookTables.Error: El Id del Libro no es válido",
                     Assert.Throws(Of Exception)(Sub() Books.CreateNormalBookTables(New CLS_BookInfo)).Message)
        ' A name made of one space still counts as empty, so the name is trimmed before it is
        ' checked.
        Assert.Equal("CLS_BookInfo.CreateBook.Error: El Nombre del Libro no pued estar vacio",
                     Assert.Throws(Of Exception)(Sub() Books.CreateBook(New CLS_BookStructure("T", New CLS_BookInfo With {.Name = " "}, "", Template))).Message)
        Const NoBook As String = "VerifyStruct.Error: Los Datos del Libro no han sido determinados adecuadamente"
        ' A book with no name and a template with no fields both get the same message.
        Assert.Equal(NoBook, Assert.Throws(Of Exception)(Sub() Books.VerifyBookStruct(New CLS_BookInfo, Template, Created)).Message)
        Assert.False(Created)
        Dim NoFields As New CLS_Template With {.Fields = New CLS_Template_Field_Collection}
        Assert.Equal(NoBook, Assert.Throws(Of Exception)(Sub() Books.VerifyBookStruct(New CLS_BookInfo With {.Name = "Ventas"}, NoFields, Created)).Message)
    End Sub

    <Fact>
    Public Sub CheckAndGetExternalBookDataLeavesALocalBookAlone()
        Dim Book As New CLS_BookInfo With {.Name = "P.Ventas"}
        Dim Original = Book
        Dim Connection As String = Closed
        ' For this name the method returns False, and it replaces neither ByRef argument: the
        ' object and the connection string are the same afterwards.
        Assert.False(New CLS_Book().CheckAndGetExternalBookData(Book, Connection))
        Assert.Same(Original, Book)
        Assert.Equal(Closed, Connection)
    End Sub

End Class
