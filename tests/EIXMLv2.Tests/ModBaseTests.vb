''' <summary>
''' Checks that CVHoraTextoSQL writes an afternoon hour in 24-hour form, quoted for SQL.
''' </summary>
Public Class ModBaseTests
    <Fact>
    Public Sub HoraDaTardeEm24Horas()
        Assert.Equal("'14:30'", EIXMLv2.Cyraren.Rotinas.ModBase.CVHoraTextoSQL(New Date(2024, 5, 3, 14, 30, 0)))
    End Sub
End Class
