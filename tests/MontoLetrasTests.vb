''' <summary>
''' The amount in words that every printed invoice carries ("SON: ...").
''' </summary>
<TestFixture>
Public Class MontoLetrasTests
    <Test>
    Public Sub Letras_EscribeCentavosYMiles()
        Assert.AreEqual("CIENTO VEINTITRES CORDOBAS CON 45 /100", Trim(monto_letras.Letras("123.45")))
        Assert.AreEqual("DOS MIL QUINIENTOS CORDOBAS CON 00 /100", Trim(monto_letras.Letras("2500.00")))
        Assert.AreEqual("DOS MILLONES CIEN MIL CORDOBAS CON 00 /100", Trim(monto_letras.Letras("2100000.00")))
        ' A round ten or DIEZ to QUINCE in the thousands and a later tens digit 0: the units are still written.
        Assert.AreEqual("CIENTO DIEZ MIL TRES CORDOBAS CON 50 /100", Trim(monto_letras.Letras("110003.50")))
    End Sub
End Class
