Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports Xunit

Public Class EntityRulesTests

    <Fact>
    Public Sub HotelCompanyCodeAndNameAreCheckedAndOptionalFieldsCut()
        ' Padded lower-case input shows that the setters trim and upper-case. CvSeme and Telefo
        ' are longer than their limits.
        Dim h As New CLS_HotelCompanyInfo With {.CveCia = " ab ", .NomCia = " hotel sol ", .Direcc = "  main st ", .CvSeme = "abcdef", .Telefo = New String("9"c, 25)}
        Assert.Equal("AB", h.CveCia)
        Assert.Equal("HOTEL SOL", h.NomCia)
        ' A five-character code and an empty code are both refused with an exception.
        Assert.Throws(Of Exception)(Sub() h.CveCia = "ABCDE")
        Assert.Throws(Of Exception)(Sub() h.CveCia = "")
        Assert.Throws(Of Exception)(Sub() h.NomCia = New String("x"c, 101))
        ' A refused 101-character name leaves the earlier name in place.
        Assert.Equal("HOTEL SOL", h.NomCia)
        h.Direcc = ""
        ' Setting an empty address is ignored, and the earlier value stays.
        Assert.Equal("MAIN ST", h.Direcc)
        ' Optional fields are cut rather than refused: six characters become four, and 25 nines
        ' become 20.
        Assert.Equal("ABCD", h.CvSeme)
        Assert.Equal(20, h.Telefo.Length)
    End Sub

    <Fact>
    Public Sub CompaniaRfcDropsDashesAndMiddleDots()
        ' " ABC-123·45.6 " is trimmed, the dash and middle dot are removed, and the period is
        ' kept, giving "ABC12345.6".
        Assert.Equal("ABC12345.6", New DefaultBooks.CLS_CompaniaInfo With {.Rfc = " ABC-123·45.6 "}.Rfc)
    End Sub

    <Fact>
    Public Sub TemplateFieldTypeIsUpperCasedAndEqualityIgnoresNameCase()
        ' The field type is trimmed and upper-cased.
        Assert.Equal("TEXTO", New CLS_TemplateFieldInfo With {.FieldType = " texto "}.FieldType)
        Dim total As New CLS_TemplateFieldInfo With {.FieldName = "Total", .FieldType = "NUMERO"}
        ' Equality compares FieldName without regard to case. FieldType is ignored, so NUMERO and
        ' TEXTO still match.
        Assert.True(total.Equals(New CLS_TemplateFieldInfo With {.FieldName = "TOTAL", .FieldType = "TEXTO"}))
        Assert.False(total.Equals(New CLS_TemplateFieldInfo With {.FieldName = "Subtotal"}))
        ' Comparing with Nothing gives False rather than throwing.
        Assert.False(total.Equals(Nothing))
    End Sub

    <Fact>
    Public Sub RefreshDataTimeIsClampedToOneDayOfMinutes()
        ' -5 becomes 0, 2000 becomes 1440 (24 × 60), and 30 is kept. Both configuration classes
        ' clamp the same way.
        Assert.Equal({0, 1440, 30}, {-5, 2000, 30}.Select(Function(v) New CLS_eSchedulesConfig_Info With {.RefreshDataTime = v}.RefreshDataTime))
        Assert.Equal({0, 1440, 30}, {-5, 2000, 30}.Select(Function(v) New CLS_IntegratorConfig_Info With {.RefreshDataTime = v}.RefreshDataTime))
    End Sub

    <Fact>
    Public Sub SpecialEventTypesTableHasOneRowPerEventType()
        Dim table = BookSpecialEventInfo.GetAvailableEventTypesTable()
        ' One row per enum member, in declaration order, with the member's name in EventType.
        Assert.Equal([Enum].GetNames(GetType(BookSpecialEventInfo.eEventType)), table.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r!EventType)))
        ' The EventId column holds Long values, and the fourth row carries 3.
        Assert.Equal(3L, table.Rows(3)!EventId)
    End Sub

End Class
