''' <summary>The remaining pages: the master page and its content page, the combined form, the test pages.</summary>
Public Class PaginasTests

    <Fact>
    Public Sub Solicitud2_ShowsItsPassengersInsideTheMaster()
        Dim web As WebSession = WebSession.LoggedIn()
        web.Get("Solicitud_2.aspx")
        ' Assert.Matches takes a regular expression, so the pipe is escaped and ".*" skips the
        ' form between the heading and the grid; the page's text and the master page's header and
        ' footer must appear in this order.
        Assert.Matches("Usuario: María González \| Salir Solicitud de vuelo .* 1 Andrés 2 Felipe 3 Pedro Salinas Mora Sistema de Gestión de Servicios NORTERIO Group", web.Text)
    End Sub

    ''' <summary>
    ''' The theory runs once per InlineData row; TEST.aspx appears twice because it holds two grids.
    ''' </summary>
    <Theory>
    <InlineData("solicitud.aspx", "1 Mateo 2 Lucas 3 Pablo Sierra Montes")>
    <InlineData("TEST.aspx", "Agregar pasajeros N° Nombre 1 Mario 2 Elena 3 Ana Romero")>
    <InlineData("TEST.aspx", "Pasajeros N° Nombre 1 Andrés 2 Felipe 3 Pedro Salinas Mora")>
    Public Sub Page_ShowsItsPassengerGrid(pagina As String, grilla As String)
        Dim web As WebSession = WebSession.LoggedIn()
        web.Get(pagina)
        Assert.Contains(grilla, web.Text)
    End Sub

    <Fact>
    Public Sub Test1_LooksUpAirportsAndAnswersTheChosenOne()
        Dim web As WebSession = WebSession.LoggedIn()
        Assert.Equal("{""d"":[""Venezuela Caracas, Aeropuerto Internacional Simón Bolívar-1""]}", web.PageMethod("test1.aspx/GetAeropuertos", "Car"))
        web.Get("test1.aspx")
        ' An empty target is a plain button submit, which posts to the current page.
        web.Post("", New Dictionary(Of String, String) From {{"txtSearch", "O'Hare"}, {"hfCustomerId", "7"}, {"Button1", "Enviar"}})
        Assert.Contains("alert('Name: O\u0027Hare\nID: 7');", web.Html)
    End Sub

    <Fact>
    Public Sub Test2_GetCustomersAnswersDomesticAirportsOnly()
        ' No login is done, so the test expects these page methods to answer an anonymous session.
        Dim web As New WebSession()
        Assert.Equal("{""d"":[""Maracaibo-2""]}", web.PageMethod("test2.aspx/GetCustomers", "Ma"))
        ' A prefix that matches nothing gives an empty array, not an error.
        Assert.Equal("{""d"":[]}", web.PageMethod("test2.aspx/GetCustomers", "Zz"))
    End Sub

    <Fact>
    Public Sub Prueba_KeepsThePostedTab()
        Dim web As New WebSession()
        web.Get("prueba.aspx")
        web.Post("", New Dictionary(Of String, String) From {{"TabName", "hoteles"}, {"Button1", "Enviar"}})
        ' Fields reads TabName back from the returned page, so the posted tab must be rendered as
        ' the field's value.
        Assert.Equal("hoteles", WebSession.Fields(web.Html)("TabName"))
    End Sub

End Class
