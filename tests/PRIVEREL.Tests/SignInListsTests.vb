''' <summary>
''' The sign-in form's city, plant, depot and owner lists, as AppModule loads them through
''' ServiceMain.QueryHashTables from the seeded database.
''' </summary>
Public Class SignInListsTests

    <Fact>
    Public Sub QueryHashTablesCascadesFromCityToOwner()
        Dim tables = New ServiceMain().QueryHashTables()
        Dim city = DirectCast(tables("lc"), List(Of TMT_CITIES)).Single(Function(c) c.CIT_NAME = "Ciudad Central")
        Dim plant = DirectCast(DirectCast(tables("hi"), Hashtable)(city.CIT_ID), List(Of TMT_PLANTS)).Single(Function(p) p.PLT_NAME = "Planta Central")
        Dim depot = DirectCast(DirectCast(tables("ha"), Hashtable)(plant.PLT_ID), List(Of TMT_DEPOTS)).Single(Function(d) d.DPT_NAME = "Bodega Principal")
        Dim owners = DirectCast(DirectCast(tables("hp"), Hashtable)(depot.DPT_ID), List(Of TMT_OWNERS))
        Assert.Contains(owners, Function(o) o.OWN_NAME = "PROPIETARIO PRINCIPAL")
    End Sub

End Class
