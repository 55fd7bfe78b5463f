Imports System.IO
Imports System.Xml.Serialization
Imports LORVAVEX.MINETRA.xBook.WSConsultaCiudadano
Imports Xunit

''' <summary>
''' Checks XML serialization and change notification of the ciudadano data class.
''' </summary>
Public Class CiudadanoTests

    <Fact>
    Public Sub XmlRoundTripKeepsStringsAndBytes()
        ' The signature bytes include 0 and 255, covering both ends of the byte range through the
        ' serializer's base64 text.
        Dim firma = New Byte() {0, 1, 254, 255}, foto = New Byte() {137, 80, 78, 71}
        Dim c As New ciudadano() With {.NUI = "0102030405", .Nombres = "ANA MARIA", .CodigoSexo = "01", .Firma = firma, .Fotografia = foto}
        Dim xs As New XmlSerializer(GetType(ciudadano))
        Dim sw As New StringWriter()
        xs.Serialize(sw, c)
        Dim back = DirectCast(xs.Deserialize(New StringReader(sw.ToString())), ciudadano)

        ' The three strings are compared as one array, so a single failure shows all three values.
        Assert.Equal(New String() {"0102030405", "ANA MARIA", "01"}, New String() {back.NUI, back.Nombres, back.CodigoSexo})
        Assert.Equal(firma, back.Firma)
        Assert.Equal(foto, back.Fotografia)
    End Sub

    <Fact>
    Public Sub SetterRaisesPropertyChangedWithItsName()
        Dim c As New ciudadano()
        Dim names As New List(Of String)
        ' The handler records each raised property name, so both the count and the names can be
        ' checked.
        AddHandler c.PropertyChanged, Sub(s, e) names.Add(e.PropertyName)
        c.Apellidos = "PEREZ"
        ' One setter call raises exactly one event, named after that property.
        Assert.Equal(New String() {"Apellidos"}, names.ToArray())
    End Sub

End Class
