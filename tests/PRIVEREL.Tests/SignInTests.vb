''' <summary>
''' Sign-in as the login form makes it: the seeded city, plant, depot and owner from
''' ServiceMain.QueryHashTables, copied with ServiceMain.CopyObject, the machine id from Win32_Id,
''' then SecurityContext.Login against the TSC_USERS row of the seed (developer / dev++).
''' </summary>
Public Class SignInTests

    ''' <summary>
    ''' Walks the seeded tables level by level: the city from "lc", its plants in "hi" keyed by city
    ''' id, that plant's depots in "ha", then that depot's owners in "hp".
    ''' </summary>
    Private Shared Function SignIn(ctx As SWSecure.SecurityContext, password As String) As Boolean
        Dim service As IServiceMain = New ServiceMain()
        Dim tables = service.QueryHashTables()
        ' Single throws when the seed holds no row or several rows with the name, so a broken seed
        ' fails here and not inside Login.
        Dim city = DirectCast(tables("lc"), List(Of TMT_CITIES)).Single(Function(c) c.CIT_NAME = "Ciudad Central")
        Dim plant = DirectCast(DirectCast(tables("hi"), Hashtable)(city.CIT_ID), List(Of TMT_PLANTS)).Single(Function(p) p.PLT_NAME = "Planta Central")
        Dim depot = DirectCast(DirectCast(tables("ha"), Hashtable)(plant.PLT_ID), List(Of TMT_DEPOTS)).Single(Function(d) d.DPT_NAME = "Bodega Principal")
        Dim owner = DirectCast(DirectCast(tables("hp"), Hashtable)(depot.DPT_ID), List(Of TMT_OWNERS)).Single(Function(o) o.OWN_NAME = "PROPIETARIO PRINCIPAL")
        ' Each chosen row goes to Login as a CopyObject copy in a new instance.
        Return ctx.Login("developer", password, service.CopyObject(city, New TMT_CITIES), service.CopyObject(plant, New TMT_PLANTS),
                         service.CopyObject(depot, New TMT_DEPOTS), service.CopyObject(owner, New TMT_OWNERS), New Win32_Id().MachineId(False))
    End Function

    <Fact>
    Public Sub SeededUserSignsInWithTheChosenOwnerAndDepot()
        Dim ctx As New SWSecure.SecurityContext
        Assert.True(SignIn(ctx, "dev++"))
        Assert.True(ctx.IsAuthenticated)
        Assert.Equal("developer", ctx.UserName)
        Assert.Equal("PROPIETARIO PRINCIPAL", ctx.Owner.OWN_NAME)
        Assert.Equal("Bodega Principal", ctx.Depot.DPT_NAME)
    End Sub

    <Fact>
    Public Sub WrongPasswordIsRefused()
        Dim ctx As New SWSecure.SecurityContext
        ' A wrong password is signalled by UnauthorizedAccessException, not by a False return, so
        ' the call sits inside Assert.Throws.
        Assert.Throws(Of UnauthorizedAccessException)(Function() SignIn(ctx, "wrong-password"))
        ' The refused attempt must leave the context unauthenticated.
        Assert.False(ctx.IsAuthenticated)
    End Sub

End Class
